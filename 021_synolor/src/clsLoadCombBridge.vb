''' <summary>
''' Holds the table of load factors used to combine bridge loads. Each row is one standard load in
''' one group, and its sixteen columns are the max and min factors of eight combination kinds. The
''' constructor lays out 46 fixed rows giving each load, its group and its main-load class.
''' DefaultInput then fills the factors from built-in gamma and psi values, GetValuesFromCsvFile
''' overwrites them from the file at FilePath, and SetValuesToCsvFile writes them back. Callers pick
''' a row with Current or SetCurrentIndex and a combination kind with Lista, then read factors
''' through the column properties or the default indexer, so every factor access depends on the row
''' chosen beforehand.
''' </summary>
Public Class clsLoadCombBridge

    Private Structure typeListaLaster
        Public Ingar As Boolean
        Public LastFaktor() As Single
        Public Huvudlast As Short
        Public Sub Initialize()
            ReDim LastFaktor(13)
        End Sub
    End Structure

    Private Structure typeGruppLista
        Dim eGrupp As enumGrupp
        Dim PekareLastkomb As Short
        Dim PekareSnittkraft As Short
    End Structure

    ''' <summary>
    ''' Main-load classes. Values 0 to 13 index bHuvudLastIngar directly, and each Index row names
    ''' the class it belongs to, with eHuvudLast_Ingen for rows that never act as a main load.
    ''' </summary>
    Public Enum enumHuvudLast As Integer
        eHuvudLast_Ingen = 0
        eHuvudLast_grp_1a
        eHuvudLast_grp_1b
        eHuvudLast_grp_2
        eHuvudLast_grp_3
        eHuvudLast_grp_4
        eHuvudLast_grp_Typfordon_1
        eHuvudLast_grp_Typfordon_2
        eHuvudLast_GC_bana
        eHuvudLast_Vind
        eHuvudLast_Last_pa_bank
        eHuvudLast_Temperaturandring
        eHuvudLast_Is_stromtryck
        eHuvudLast_Olyckslast
        ' Sista huvudlasten i pålgruppens kombinering (caeEc702), som grp_1a..grp_2 i clsLastKombStd.
        eHuvudLast_grp_1c = eHuvudLast_grp_2
    End Enum

    ''' <summary>
    ''' Groups a load row can belong to. eGrupp_perm marks the permanent loads and eGrupp_var the
    ''' other variable loads. SetCurrentIndex needs the group because the same standard load appears
    ''' in several groups.
    ''' </summary>
    Public Enum enumGrupp As Integer
        eGrupp_perm = 0
        eGrupp_grp_1a
        eGrupp_grp_1b
        eGrupp_grp_2
        eGrupp_grp_3
        eGrupp_grp_4
        eGrupp_grp_Typfordon_1
        eGrupp_grp_Typfordon_2
        eGrupp_var
        eGrupp_okand
    End Enum

    ''' <summary>
    ''' Columns of Faktor and of the CSV file, in pairs. The value is twice the enumLastKombLista
    ''' value plus 0 for the max factor and 1 for the min factor; for example SLS_K (4) gives
    ''' columns 8 and 9.
    ''' </summary>
    Public Enum enumLastKomb As Integer
        eLastKomb_EQU_Max = 0
        eLastKomb_EQU_Min
        eLastKomb_ULS_Ba_Max
        eLastKomb_ULS_Ba_Min
        eLastKomb_ULS_Bb_da2_Max
        eLastKomb_ULS_Bb_da2_Min
        eLastKomb_ULS_Bb_da3_Max
        eLastKomb_ULS_Bb_da3_Min
        eLastKomb_SLS_K_Max
        eLastKomb_SLS_K_Min
        eLastKomb_SLS_F_Max
        eLastKomb_SLS_F_Min
        eLastKomb_SLS_Qp_Max
        eLastKomb_SLS_Qp_Min
        eLastKomb_Olycks_Max
        eLastKomb_Olycks_Min
    End Enum

    ''' <summary>
    ''' The eight combination kinds, in the same order as the names added to Lista, so Lista.Index
    ''' can be read directly as one of these values.
    ''' </summary>
    Public Enum enumLastKombLista As Integer
        eLastKombLista_EQU = 0
        eLastKombLista_ULS_Ba
        eLastKombLista_ULS_Bb_da2
        eLastKombLista_ULS_Bb_da3
        eLastKombLista_SLS_K
        eLastKombLista_SLS_F
        eLastKombLista_SLS_QP
        eLastKombLista_Olycks
    End Enum

    ''' <summary>
    ''' One descriptive row of the table. Its position in Index is the row number used in Faktor and
    ''' in the CSV file.
    ''' </summary>
    Private Structure typeIndex
        Dim Huvudlast As enumHuvudLast
        Dim Grupp As enumGrupp
        Dim Last As enumStandard
        Dim text As String
    End Structure

    ''' <summary>
    ''' Holds the eight combination names. Its Index selects which combination LastKombMax,
    ''' LastKombMin and AddImperfekt report.
    ''' </summary>
    Public Lista As New clsAlternativLista

    ''' <summary>
    ''' Factor table of 51 rows by 16 columns, with rows matching Index and columns matching
    ''' enumLastKomb. Only the first mNoLoadCombRows rows are filled by DefaultInput or written out.
    ''' </summary>
    Private Faktor(50, 15) As Single
    ''' <summary>
    ''' Row descriptions filled by the constructor, which uses 46 of the 51 slots.
    ''' </summary>
    Private Index(50) As typeIndex
    ''' <summary>
    ''' One flag per main-load class from 0 to 13. The constructor sets all of them True, and the
    ''' HuvudLast_ properties change them one at a time.
    ''' </summary>
    Private bHuvudLastIngar(13) As Boolean
    Private GruppListaAntal As Short
    ''' <summary>
    ''' Number of rows in use, exposed as Antal. It bounds the loops in DefaultInput,
    ''' SetCurrentIndex and SetValuesToCsvFile and the row check after a file is read.
    ''' </summary>
    Private mNoLoadCombRows As Short
    ''' <summary>
    ''' All row-based accessors read and write the row this points at: every Last_Faktor_ property,
    ''' Beskrivning, Last, Grupp and Huvudlast. It must lie within 0 to Antal - 1 to reach a
    ''' described row.
    ''' </summary>
    Private m_current As Short    'Aktiv post
    ''' <summary>
    ''' Path of the CSV factor file. It is Nothing until set through FilePath or GetIndataParam, and
    ''' GetValuesFromCsvFile does nothing while it is Nothing or empty.
    ''' </summary>
    Private mszFilePath As String

    ''' <summary>
    ''' Default gamma factor for variable loads, passed as the first argument of most
    ''' Last_Faktor_Variabel calls; the load on bank uses 1.4 instead.
    ''' </summary>
    Private Const gammaq As Single = 1.5

    ''' <summary>
    ''' Builds the fixed row layout in this order: permanent loads, traffic groups 1a, 1b, 2 and 3,
    ''' the two type-vehicle groups, then the other variable loads. Each block advances
    ''' mNoLoadCombRows before writing, so the counter always points at the row being filled. Moving
    ''' or inserting rows shifts the row numbers that Faktor and any saved CSV file depend on.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Dim eHuvudLast As enumHuvudLast

        mNoLoadCombRows = 0
        ' Egentyngd
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        ' Only the first dead-weight row uses eDeadweight; the next three use Egentyngd_b to
        ' Egentyngd_d, and DefaultInput gives all four the same factors.
        Index(mNoLoadCombRows).Last = enumStandard.eDeadweight
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        ' This text becomes the row label in reports and the Text column of the CSV file.
        Index(mNoLoadCombRows).text = "Egentyngd a"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Egentyngd_b
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Egentyngd b"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Egentyngd_c
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Egentyngd c"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Egentyngd_d
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Egentyngd d"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Egentyngd_jord
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Egentyngd jord"
        ' Beläggning
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Belaggning
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Beläggning"
        ' Ballast
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Ballast
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Ballast"
        ' Jordtryck
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Jordtryck_a
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Jordtryck a"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Jordtryck_b
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Jordtryck b"
        ' Vattentryck 
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Vattentryck
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Vattentryck"
        ' Stödförskjutning 
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Stodforskjutning
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Stödförskjutning"
        ' Krympning
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Krympning
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Krympning"
        ' Spännkraft
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_perm
        Index(mNoLoadCombRows).Last = enumStandard.Spannkraft
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Spännkraft"
        ' Grupp 1a
        mNoLoadCombRows += 1
        ' Group 1a uses the same standard loads as group 2 below, and only Grupp tells them apart.
        ' DefaultInput relies on that difference to choose different psi values.
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_1a
        Index(mNoLoadCombRows).Last = enumStandard.Trafik_LM1_TS
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_1a
        Index(mNoLoadCombRows).text = "gr1a Trafik_LM1_TS"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_1a
        Index(mNoLoadCombRows).Last = enumStandard.Trafik_LM1_UDL
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_1a
        Index(mNoLoadCombRows).text = "gr1a Trafik_LM1_UDL"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_1a
        Index(mNoLoadCombRows).Last = enumStandard.Broms_TS
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_1a
        Index(mNoLoadCombRows).text = "gr1a Broms TS"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_1a
        Index(mNoLoadCombRows).Last = enumStandard.Broms_UDL
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_1a
        Index(mNoLoadCombRows).text = "gr1a Broms UDL"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_1a
        Index(mNoLoadCombRows).Last = enumStandard.Centrifugalkraft
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_1a
        Index(mNoLoadCombRows).text = "gr1a Centrifugalkraft"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_1a
        Index(mNoLoadCombRows).Last = enumStandard.Sidokraft_TS
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_1a
        Index(mNoLoadCombRows).text = "gr1a Sidokraft TS"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_1a
        Index(mNoLoadCombRows).Last = enumStandard.Sidokraft_UDL
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_1a
        Index(mNoLoadCombRows).text = "gr1a Sidokraft UDL"
        mNoLoadCombRows += 1
        ' The pedestrian and cycle track load sits in group 1a, but it carries its own main-load
        ' class instead of eHuvudLast_grp_1a.
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_1a
        Index(mNoLoadCombRows).Last = enumStandard.GC_bana
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_GC_bana
        Index(mNoLoadCombRows).text = "gr1a Last GC bana"
        ' Grupp 1b
        mNoLoadCombRows += 1
        ' Group 1b holds a single row, the LM2 traffic load.
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_1b
        Index(mNoLoadCombRows).Last = enumStandard.Trafik_LM2
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_1b
        Index(mNoLoadCombRows).text = "gr1b Trafik_LM2"
        ' Grupp 2
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_2
        Index(mNoLoadCombRows).Last = enumStandard.Trafik_LM1_TS
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_2
        Index(mNoLoadCombRows).text = "gr2 Trafik_LM1_TS"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_2
        Index(mNoLoadCombRows).Last = enumStandard.Trafik_LM1_UDL
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_2
        Index(mNoLoadCombRows).text = "gr2 Trafik_LM1_UDL"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_2
        Index(mNoLoadCombRows).Last = enumStandard.Broms_TS
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_2
        Index(mNoLoadCombRows).text = "gr2 Broms TS"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_2
        Index(mNoLoadCombRows).Last = enumStandard.Broms_UDL
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_2
        Index(mNoLoadCombRows).text = "gr2 Broms UDL"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_2
        Index(mNoLoadCombRows).Last = enumStandard.Centrifugalkraft
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_2
        Index(mNoLoadCombRows).text = "gr2 Centrifugalkraft"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_2
        Index(mNoLoadCombRows).Last = enumStandard.Sidokraft_TS
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_2
        Index(mNoLoadCombRows).text = "gr2 Sidokraft TS"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_2
        Index(mNoLoadCombRows).Last = enumStandard.Sidokraft_UDL
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_2
        Index(mNoLoadCombRows).text = "gr2 Sidokraft UDL"
        ' Grupp 3
        mNoLoadCombRows += 1
        ' Group 3 repeats GC_bana with the same main-load class as the group 1a row, so
        ' SetCurrentIndex must be given the group to reach this row.
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_3
        Index(mNoLoadCombRows).Last = enumStandard.GC_bana
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_GC_bana
        Index(mNoLoadCombRows).text = "gr3 Last GC bana"
        ' Grupp Typfordon 1
        mNoLoadCombRows += 1
        ' Both type-vehicle groups list the same four standard loads, each group with its own
        ' main-load class. In group 1 DefaultInput gives the full psibas of 1 to the vehicle
        ' itself; in group 2 it gives it to the braking, centrifugal and side forces.
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_Typfordon_1
        Index(mNoLoadCombRows).Last = enumStandard.Typfordon
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_Typfordon_1
        Index(mNoLoadCombRows).text = "grTF1 Typfordon"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_Typfordon_1
        Index(mNoLoadCombRows).Last = enumStandard.Broms_Typfordon
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_Typfordon_1
        Index(mNoLoadCombRows).text = "grTF1 Broms typfordon"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_Typfordon_1
        Index(mNoLoadCombRows).Last = enumStandard.Centrifugalkraft_Typfordon
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_Typfordon_1
        Index(mNoLoadCombRows).text = "grTF1 Centrifugalk. typfordon"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_Typfordon_1
        Index(mNoLoadCombRows).Last = enumStandard.Sidokraft_Typfordon
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_Typfordon_1
        Index(mNoLoadCombRows).text = "grTF1 Sidokraft typfordon"
        ' Grupp Typfordon 2
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_Typfordon_2
        Index(mNoLoadCombRows).Last = enumStandard.Typfordon
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_Typfordon_2
        Index(mNoLoadCombRows).text = "grTF2 Typfordon"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_Typfordon_2
        Index(mNoLoadCombRows).Last = enumStandard.Broms_Typfordon
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_Typfordon_2
        Index(mNoLoadCombRows).text = "grTF2 Broms typfordon"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_Typfordon_2
        Index(mNoLoadCombRows).Last = enumStandard.Centrifugalkraft_Typfordon
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_Typfordon_2
        Index(mNoLoadCombRows).text = "grTF2 Centrifugalk. typfordon"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_grp_Typfordon_2
        Index(mNoLoadCombRows).Last = enumStandard.Sidokraft_Typfordon
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_grp_Typfordon_2
        Index(mNoLoadCombRows).text = "grTF2 Sidokraft typfordon"
        '
        ' Variabla laster
        ' Last på bank
        mNoLoadCombRows += 1
        ' The remaining variable loads share eGrupp_var and are told apart by their main-load
        ' class.
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_var
        Index(mNoLoadCombRows).Last = enumStandard.Lastpabank
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Last_pa_bank
        Index(mNoLoadCombRows).text = "Last på bank"
        ' Vind 
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_var
        Index(mNoLoadCombRows).Last = enumStandard.Vindpabron
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Vind
        Index(mNoLoadCombRows).text = "Vind på bron"
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_var
        Index(mNoLoadCombRows).Last = enumStandard.Vindpatrafik
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Vind
        Index(mNoLoadCombRows).text = "Vind på trafik"
        ' Temperatur
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_var
        Index(mNoLoadCombRows).Last = enumStandard.Temperaturandring
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Temperaturandring
        Index(mNoLoadCombRows).text = "Temperaturändring"
        ' Is- och strömtryck
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_var
        Index(mNoLoadCombRows).Last = enumStandard.Is_stromtryck_a
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Is_stromtryck
        Index(mNoLoadCombRows).text = "Is- och strömtryck a"
        ' Is- och strömtryck
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_var
        Index(mNoLoadCombRows).Last = enumStandard.Is_stromtryck_b
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Is_stromtryck
        Index(mNoLoadCombRows).text = "Is- och strömtryck b"
        ' Olyckslast
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_var
        Index(mNoLoadCombRows).Last = enumStandard.Olyckslast_Padrivande
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Olyckslast
        Index(mNoLoadCombRows).text = "Olyckslast pådrivande"
        ' The resisting accidental load is placed in no main-load class, so only the driving
        ' accidental row belongs to eHuvudLast_Olyckslast.
        mNoLoadCombRows += 1
        Index(mNoLoadCombRows).Grupp = enumGrupp.eGrupp_var
        Index(mNoLoadCombRows).Last = enumStandard.Olyckslast_Mothallande
        Index(mNoLoadCombRows).Huvudlast = enumHuvudLast.eHuvudLast_Ingen
        Index(mNoLoadCombRows).text = "Olyckslast mothållande"
        ' Turns the last filled index, 45, into the row count of 46.
        mNoLoadCombRows += 1
        '
        Lista.MaxAntal = 8
        Lista.AddItem = "EQU"
        Lista.AddItem = "ULS_Ba"
        Lista.AddItem = "ULS_Bb_da2"
        Lista.AddItem = "ULS_Bb_da3"
        Lista.AddItem = "SLS_K"
        Lista.AddItem = "SLS_F"
        Lista.AddItem = "SLS_QP"
        Lista.AddItem = "Olycks"
        ' Starts on the value 1, which LastKombMax and LastKombMin read as ULS_Ba.
        Lista.Index = 1

        mszFilePath = Nothing
        ' Every main-load class from 0 through 13 starts out as taking part.
        For eHuvudLast = enumHuvudLast.eHuvudLast_Ingen To enumHuvudLast.eHuvudLast_Olyckslast
            bHuvudLastIngar(eHuvudLast) = True
        Next
    End Sub

    ''' <summary>
    ''' Builds the row layout only. The factors stay zero until DefaultInput or GetIndataParam fills
    ''' them.
    ''' </summary>
    Sub New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Replaces every row's sixteen factors with built-in values. Each row is zeroed first, so a
    ''' load whose group has no branch below (for example an LM2 row outside group 1b) keeps all
    ''' zeros. The helpers then write through the Last_Faktor_ properties, which is why Current must
    ''' be set to the row first. When the loop ends, Current is left on the last row.
    ''' </summary>
    Public Sub DefaultInput()

        Dim i As Integer

        ' Covers rows 0 to Antal - 1, which is 0 to 45 after construction.
        For i = 0 To Antal - 1 Step 1
            Current = i
            Last_Faktor_EQU_Max = 0
            Last_Faktor_EQU_Min = 0
            Last_Faktor_ULS_Ba_Max = 0
            Last_Faktor_ULS_Ba_Min = 0
            Last_Faktor_ULS_Bb_da2_Max = 0
            Last_Faktor_ULS_Bb_da2_Min = 0
            Last_Faktor_Bb_da3_Max = 0
            Last_Faktor_Bb_da3_Min = 0
            Last_Faktor_SLS_K_Max = 0
            Last_Faktor_SLS_K_Min = 0
            Last_Faktor_SLS_F_Max = 0
            Last_Faktor_SLS_F_Min = 0
            Last_Faktor_SLS_QP_Max = 0
            Last_Faktor_SLS_QP_Min = 0
            Last_Faktor_Olycks_Max = 0
            Last_Faktor_Olycks_Min = 0
            ' The branch is chosen by the standard load and, for traffic loads that repeat across
            ' groups, also by the group. The first number in each call is the gamma factor and the
            ' rest are reduction factors.
            Select Case Index(i).Last
                Case enumStandard.eDeadweight, enumStandard.Egentyngd_b, enumStandard.Egentyngd_c, enumStandard.Egentyngd_d
                    ' For dead weight, ULS_Ba max is 1.35 and the Bb max is 1.35 × 0.89 = 1.2015.
                    ' All min factors and all SLS values are 1.
                    Last_Faktor_perm(1.35, 1, 1)
                Case enumStandard.Egentyngd_jord
                    Last_Faktor_perm(1.35, 1, 1)
                Case enumStandard.Belaggning
                    ' With sup 1.1 and inf 0.9, ULS_Ba max is 1.35 × 1.1 = 1.485 and the Bb max is
                    ' 1.35 × 0.89 × 1.1 ≈ 1.322. Every min apart from EQU becomes 0.9, and the SLS
                    ' and accident max factors become 1.1.
                    Last_Faktor_perm(1.35, 1.1, 0.9)
                Case enumStandard.Ballast
                    Last_Faktor_perm(1.35, 1.1, 0.9)
                Case enumStandard.Jordtryck_a, enumStandard.Jordtryck_b
                    Last_Faktor_perm(1.1, 1.05, 0.95)
                Case enumStandard.Vattentryck
                    Last_Faktor_perm(1.35, 1, 1)
                Case enumStandard.Stodforskjutning
                    ' With inf 0, every min factor except EQU_Min becomes zero, so this load drops
                    ' out on the favourable side.
                    Last_Faktor_perm(1.35, 1, 0)
                Case enumStandard.Krympning
                    Last_Faktor_perm(1.35, 1, 0)
                Case enumStandard.Spannkraft
                    Last_Faktor_perm(1.35, 1, 1)
                Case enumStandard.Trafik_LM1_TS
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_1a
                            ' Group 1a LM1 tandem: EQU max is 1.5, ULS_Ba and the other mins are
                            ' 1.5 × 0.75 = 1.125, SLS_F max is 0.75 and SLS_QP is 0.
                            Last_Faktor_Variabel(gammaq, 1, 0.75, 0.75, 0)
                        Case enumGrupp.eGrupp_grp_2
                            ' In group 2 the LM1 load takes psibas 0.75, so its maxima shrink. EQU
                            ' max becomes 1.125 and ULS_Ba becomes 1.5 × 0.75 × 0.75 ≈ 0.844.
                            Last_Faktor_Variabel(gammaq, 0.75, 0.75, 0.75, 0)
                    End Select
                Case enumStandard.Trafik_LM1_UDL
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_1a
                            Last_Faktor_Variabel(gammaq, 1, 0.4, 0.4, 0)
                        Case enumGrupp.eGrupp_grp_2
                            Last_Faktor_Variabel(gammaq, 0.4, 0.4, 0.4, 0)
                    End Select
                Case enumStandard.Trafik_LM2
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_1b
                            Last_Faktor_Variabel(gammaq, 1, 0.75, 0.75, 0)
                        ' An LM2 row outside group 1b gets no call and keeps the zeros set above.
                        Case Else
                    End Select
                Case enumStandard.Typfordon
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_Typfordon_1
                            Last_Faktor_Variabel(gammaq, 1, 0.75, 0.75, 0)
                        Case enumGrupp.eGrupp_grp_Typfordon_2
                            Last_Faktor_Variabel(gammaq, 0.75, 0.75, 0.75, 0)
                    End Select
                Case enumStandard.GC_bana
                    Last_Faktor_Variabel(gammaq, 1, 0.4, 0.4, 0)
                Case enumStandard.Broms_TS
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_1a
                            Last_Faktor_Variabel(gammaq, 0.75, 0.75, 0.75, 0)
                        Case enumGrupp.eGrupp_grp_2
                            ' Braking takes psibas 1 in group 2 and 0.75 in group 1a, which is the
                            ' reverse of the LM1 rows.
                            Last_Faktor_Variabel(gammaq, 1, 0.75, 0.75, 0)
                    End Select
                Case enumStandard.Broms_UDL
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_1a
                            Last_Faktor_Variabel(gammaq, 0.4, 0.4, 0.4, 0)
                        Case enumGrupp.eGrupp_grp_2
                            Last_Faktor_Variabel(gammaq, 1, 0.4, 0.4, 0)
                    End Select
                Case enumStandard.Broms_Typfordon
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_Typfordon_1
                            Last_Faktor_Variabel(gammaq, 0.75, 0.75, 0.75, 0)
                        Case enumGrupp.eGrupp_grp_Typfordon_2
                            Last_Faktor_Variabel(gammaq, 1, 0.75, 0.75, 0)
                    End Select
                Case enumStandard.Centrifugalkraft
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_1a
                            Last_Faktor_Variabel(gammaq, 0.75, 0.75, 0.75, 0)
                        Case enumGrupp.eGrupp_grp_2
                            Last_Faktor_Variabel(gammaq, 1, 0.75, 0.75, 0)
                    End Select
                Case enumStandard.Centrifugalkraft_Typfordon
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_Typfordon_1
                            Last_Faktor_Variabel(gammaq, 0.75, 0.75, 0.75, 0)
                        Case enumGrupp.eGrupp_grp_Typfordon_2
                            Last_Faktor_Variabel(gammaq, 1, 0.75, 0.75, 0)
                    End Select
                Case enumStandard.Sidokraft_TS
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_1a
                            Last_Faktor_Variabel(gammaq, 0.75, 0.75, 0.75, 0)
                        Case enumGrupp.eGrupp_grp_2
                            Last_Faktor_Variabel(gammaq, 1, 0.75, 0.75, 0)
                    End Select
                Case enumStandard.Sidokraft_UDL
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_1a
                            Last_Faktor_Variabel(gammaq, 0.4, 0.4, 0.4, 0)
                        Case enumGrupp.eGrupp_grp_2
                            Last_Faktor_Variabel(gammaq, 1, 0.4, 0.4, 0)
                    End Select
                Case enumStandard.Sidokraft_Typfordon
                    Select Case Index(i).Grupp
                        Case enumGrupp.eGrupp_grp_Typfordon_1
                            Last_Faktor_Variabel(gammaq, 0.75, 0.75, 0.75, 0)
                        Case enumGrupp.eGrupp_grp_Typfordon_2
                            Last_Faktor_Variabel(gammaq, 1, 0.75, 0.75, 0)
                    End Select

                ' The load on bank uses gamma 1.4 instead of gammaq, giving EQU max 1.4 and the
                ' min factors 1.4 × 0.75 = 1.05.
                Case enumStandard.Lastpabank
                    Last_Faktor_Variabel(1.4, 1, 0.75, 0.75, 0)
                Case enumStandard.Vindpabron, enumStandard.Vindpatrafik
                    ' For wind, EQU max is 1.5, EQU min and ULS_Ba are 1.5 × 0.3 = 0.45, and SLS_K
                    ' min and SLS_F max are 0.2.
                    Last_Faktor_Variabel(gammaq, 1, 0.3, 0.2, 0)
                Case enumStandard.Temperaturandring
                    ' Temperature is the only load given a non-zero psi2, so it alone gets an
                    ' SLS_QP max of 0.5.
                    Last_Faktor_Variabel(gammaq, 1, 0.6, 0.6, 0.5)
                Case enumStandard.Is_stromtryck_a, enumStandard.Is_stromtryck_b
                    Last_Faktor_Variabel(gammaq, 1, 0.4, 0.4, 0)
                ' Accidental loads get only the accident factors, max 1 and min 0; their other
                ' fourteen columns stay zero from the reset above.
                Case enumStandard.Olyckslast_Padrivande
                    Last_Faktor_Olycks_Max = 1
                    Last_Faktor_Olycks_Min = 0
                Case enumStandard.Olyckslast_Mothallande
                    Last_Faktor_Olycks_Max = 1
                    Last_Faktor_Olycks_Min = 0
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Fills the current row for a permanent load. EQU always uses the fixed values 1.1 and 0.9.
    ''' Each max factor scales gammagG by sup, the two Bb columns also multiply by 0.89, and every
    ''' min except EQU is inf alone. The Optional defaults of 1 leave the load unscaled.
    ''' </summary>
    Private Sub Last_Faktor_perm(ByVal gammagG As Single, Optional ByVal sup As Single = 1, Optional ByVal inf As Single = 1)
        Last_Faktor_EQU_Max = 1.1
        Last_Faktor_EQU_Min = 0.9
        Last_Faktor_ULS_Ba_Max = gammagG * sup
        Last_Faktor_ULS_Ba_Min = 1 * inf
        Last_Faktor_ULS_Bb_da2_Max = gammagG * 0.89 * sup
        Last_Faktor_ULS_Bb_da2_Min = 1 * inf
        Last_Faktor_Bb_da3_Max = gammagG * 0.89 * sup
        Last_Faktor_Bb_da3_Min = 1 * inf
        Last_Faktor_SLS_K_Max = 1 * sup
        Last_Faktor_SLS_K_Min = 1 * inf
        Last_Faktor_SLS_F_Max = 1 * sup
        Last_Faktor_SLS_F_Min = 1 * inf
        Last_Faktor_SLS_QP_Max = 1 * sup
        Last_Faktor_SLS_QP_Min = 1 * inf
        Last_Faktor_Olycks_Max = 1 * sup
        Last_Faktor_Olycks_Min = 1 * inf

    End Sub

    ''' <summary>
    ''' Fills the current row for a variable load from its gamma and psi factors. The gammaq
    ''' parameter hides the class constant of the same name, so the caller's value is the one used.
    ''' </summary>
    Private Sub Last_Faktor_Variabel(ByVal gammaq As Single, ByVal psibas As Single, ByVal psi0 As Single, ByVal psi1 As Single, ByVal psi2 As Single)
        Last_Faktor_EQU_Max = gammaq * psibas
        Last_Faktor_EQU_Min = gammaq * psibas * psi0
        ' ULS_Ba uses the reduced value gammaq × psibas × psi0 for both max and min. EQU and the
        ' two Bb kinds use the unreduced value for their max.
        Last_Faktor_ULS_Ba_Max = gammaq * psibas * psi0
        Last_Faktor_ULS_Ba_Min = gammaq * psibas * psi0
        Last_Faktor_ULS_Bb_da2_Max = gammaq * psibas
        Last_Faktor_ULS_Bb_da2_Min = gammaq * psibas * psi0
        Last_Faktor_Bb_da3_Max = gammaq * psibas
        Last_Faktor_Bb_da3_Min = gammaq * psibas * psi0
        ' SLS_K max is always 1 whatever psibas is, so rows with psibas 0.75, such as group 1a
        ' braking, still carry the full load in SLS_K.
        Last_Faktor_SLS_K_Max = 1
        Last_Faktor_SLS_K_Min = psibas * psi1
        Last_Faktor_SLS_F_Max = psibas * psi1
        Last_Faktor_SLS_F_Min = 0
        ' SLS_QP uses psi2 alone, without psibas, and SLS_F_Min, SLS_QP_Min and Olycks_Min are
        ' always 0.
        Last_Faktor_SLS_QP_Max = psi2
        Last_Faktor_SLS_QP_Min = 0
        ' The accident max is psibas × psi0; for example, group 1a LM1 tandem gives 1 × 0.75 =
        ' 0.75.
        Last_Faktor_Olycks_Max = psibas * psi0
        Last_Faktor_Olycks_Min = 0
    End Sub

    Property FilePath() As String
        Get
            FilePath = mszFilePath
        End Get
        Set(ByVal value As String)
            mszFilePath = value
        End Set
    End Property

    ''' <summary>
    ''' The row that every row-based accessor uses; set it before reading or writing any factor.
    ''' </summary>
    Property Current() As Short
        Get
            Current = m_current
        End Get
        Set(ByVal Value As Short)
            m_current = Value
        End Set
    End Property

    ''' <summary>
    ''' Rows in use, 46 after construction. Setting it changes how many rows DefaultInput fills,
    ''' SetCurrentIndex searches and SetValuesToCsvFile writes. Faktor and Index hold at most 51
    ''' rows.
    ''' </summary>
    Property Antal() As Short
        Get
            Antal = mNoLoadCombRows
        End Get
        Set(ByVal Value As Short)
            mNoLoadCombRows = Value
        End Set
    End Property

    ''' <summary>
    ''' Looks up the group among the main-load flags by its numeric value. So eGrupp_grp_1a (1)
    ''' reads the same flag as eHuvudLast_grp_1a, and eGrupp_perm (0) reads the eHuvudLast_Ingen
    ''' flag.
    ''' </summary>
    Public Function GruppIngar(eGrupp As enumGrupp) As Boolean
        Return bHuvudLastIngar(eGrupp)
    End Function

    ''' <summary>
    ''' Indexes the flags directly. eHuvudLast_grp_1c has the same value as eHuvudLast_grp_2, so it
    ''' reads the same flag.
    ''' </summary>
    Public Function HuvudLastIngar(e As enumHuvudLast) As Boolean
        Return bHuvudLastIngar(e)
    End Function

    ''' <summary>
    ''' Each HuvudLast_ property reads or writes one flag of bHuvudLastIngar, the same storage that
    ''' HuvudLastIngar and GruppIngar read.
    ''' </summary>
    Public Property HuvudLast_Ingen() As Boolean
        Get
            HuvudLast_Ingen = bHuvudLastIngar(enumHuvudLast.eHuvudLast_Ingen)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_Ingen) = Value
        End Set
    End Property

    Public Property HuvudLast_grp_1a() As Boolean
        Get
            HuvudLast_grp_1a = bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_1a)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_1a) = Value
        End Set
    End Property

    Public Property HuvudLast_grp_1b() As Boolean
        Get
            HuvudLast_grp_1b = bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_1b)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_1b) = Value
        End Set
    End Property

    Public Property HuvudLast_grp_2() As Boolean
        Get
            HuvudLast_grp_2 = bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_2)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_2) = Value
        End Set
    End Property

    Public Property HuvudLast_grp_3() As Boolean
        Get
            HuvudLast_grp_3 = bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_3)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_3) = Value
        End Set
    End Property

    Public Property HuvudLast_grp_4() As Boolean
        Get
            HuvudLast_grp_4 = bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_4)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_4) = Value
        End Set
    End Property

    Public Property HuvudLast_grp_Typfordon_1() As Boolean
        Get
            HuvudLast_grp_Typfordon_1 = bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_Typfordon_1)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_Typfordon_1) = Value
        End Set
    End Property

    Public Property HuvudLast_grp_Typfordon_2() As Boolean
        Get
            HuvudLast_grp_Typfordon_2 = bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_Typfordon_2)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_grp_Typfordon_2) = Value
        End Set
    End Property

    Public Property HuvudLast_GC_bana() As Boolean
        Get
            HuvudLast_GC_bana = bHuvudLastIngar(enumHuvudLast.eHuvudLast_GC_bana)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_GC_bana) = Value
        End Set
    End Property

    Public Property HuvudLast_Vind() As Boolean
        Get
            HuvudLast_Vind = bHuvudLastIngar(enumHuvudLast.eHuvudLast_Vind)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_Vind) = Value
        End Set
    End Property

    Public Property HuvudLast_Last_pa_bank() As Boolean
        Get
            HuvudLast_Last_pa_bank = bHuvudLastIngar(enumHuvudLast.eHuvudLast_Last_pa_bank)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_Last_pa_bank) = Value
        End Set
    End Property

    Public Property HuvudLast_Temperaturandring() As Boolean
        Get
            HuvudLast_Temperaturandring = bHuvudLastIngar(enumHuvudLast.eHuvudLast_Temperaturandring)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_Temperaturandring) = Value
        End Set
    End Property

    Public Property HuvudLast_Is_stromtryck() As Boolean
        Get
            HuvudLast_Is_stromtryck = bHuvudLastIngar(enumHuvudLast.eHuvudLast_Is_stromtryck)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_Is_stromtryck) = Value
        End Set
    End Property

    Public Property HuvudLast_Olyckslast() As Boolean
        Get
            HuvudLast_Olyckslast = bHuvudLastIngar(enumHuvudLast.eHuvudLast_Olyckslast)
        End Get
        Set(Value As Boolean)
            bHuvudLastIngar(enumHuvudLast.eHuvudLast_Olyckslast) = Value
        End Set
    End Property

    ''' <summary>
    ''' Finds the first row whose group and standard load both match, and makes it current. Both
    ''' must match because loads such as Trafik_LM1_TS appear in both group 1a and group 2. If
    ''' nothing matches, it returns False and leaves Current unchanged.
    ''' </summary>
    Public Function SetCurrentIndex(eLast As enumStandard, eGrupp As enumGrupp) As Boolean
        Dim i As Integer

        For i = 0 To Me.mNoLoadCombRows - 1
            If Index(i).Grupp = eGrupp And Index(i).Last = eLast Then
                Me.m_current = i
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Text of the current row, used as the label in both report tables.
    ''' </summary>
    Public ReadOnly Property Beskrivning() As String
        Get
            Return Index(Me.m_current).text
        End Get
    End Property

    ''' <summary>
    ''' Last, Grupp and Huvudlast change the current row's description in place; DefaultInput and
    ''' SetCurrentIndex then use the changed values.
    ''' </summary>
    Property Last() As enumStandard
        Get
            Last = Index(Me.m_current).Last
        End Get
        Set(ByVal Value As enumStandard)
            Index(Me.m_current).Last = Value
        End Set
    End Property

    ''' <summary>
    ''' Selects the combination kind. Because Lista holds its names in enumLastKombLista order, the
    ''' value goes straight into Lista.Index.
    ''' </summary>
    WriteOnly Property SetLista() As enumLastKombLista
        Set(ByVal value As enumLastKombLista)
            Lista.Index = value
        End Set
    End Property

    Property Grupp() As enumGrupp
        Get
            Grupp = Index(Me.m_current).Grupp
        End Get
        Set(ByVal Value As enumGrupp)
            Index(Me.m_current).Grupp = Value
        End Set
    End Property

    Property Huvudlast() As enumHuvudLast
        Get
            Huvudlast = Index(Me.m_current).Huvudlast
        End Get
        Set(ByVal Value As enumHuvudLast)
            Index(Me.m_current).Huvudlast = Value
        End Set
    End Property

    ''' <summary>
    ''' Each Last_Faktor_ property maps to one Faktor column of the current row; DefaultInput and
    ''' its two helper Subs write through these properties.
    ''' </summary>
    Public Property Last_Faktor_EQU_Max() As Single
        Get
            Last_Faktor_EQU_Max = Faktor(Me.m_current, enumLastKomb.eLastKomb_EQU_Max)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_EQU_Max) = Value
        End Set
    End Property

    Public Property Last_Faktor_EQU_Min() As Single
        Get
            Last_Faktor_EQU_Min = Faktor(Me.m_current, enumLastKomb.eLastKomb_EQU_Min)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_EQU_Min) = Value
        End Set
    End Property

    Public Property Last_Faktor_ULS_Ba_Max() As Single
        Get
            Last_Faktor_ULS_Ba_Max = Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Ba_Max)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Ba_Max) = Value
        End Set
    End Property

    Public Property Last_Faktor_ULS_Ba_Min() As Single
        Get
            Last_Faktor_ULS_Ba_Min = Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Ba_Min)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Ba_Min) = Value
        End Set
    End Property

    Public Property Last_Faktor_ULS_Bb_da2_Max() As Single
        Get
            Last_Faktor_ULS_Bb_da2_Max = Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Bb_da2_Max)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Bb_da2_Max) = Value
        End Set
    End Property

    Public Property Last_Faktor_ULS_Bb_da2_Min() As Single
        Get
            Last_Faktor_ULS_Bb_da2_Min = Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Bb_da2_Min)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Bb_da2_Min) = Value
        End Set
    End Property

    ''' <summary>
    ''' Its name lacks ULS_, but it is stored in the ULS_Bb_da3 columns: column 6 here and column 7
    ''' in the next property.
    ''' </summary>
    Public Property Last_Faktor_Bb_da3_Max() As Single
        Get
            Last_Faktor_Bb_da3_Max = Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Bb_da3_Max)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Bb_da3_Max) = Value
        End Set
    End Property

    Public Property Last_Faktor_Bb_da3_Min() As Single
        Get
            Last_Faktor_Bb_da3_Min = Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Bb_da3_Min)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_ULS_Bb_da3_Min) = Value
        End Set
    End Property

    Public Property Last_Faktor_SLS_K_Max() As Single
        Get
            Last_Faktor_SLS_K_Max = Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_K_Max)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_K_Max) = Value
        End Set
    End Property

    Public Property Last_Faktor_SLS_K_Min() As Single
        Get
            Last_Faktor_SLS_K_Min = Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_K_Min)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_K_Min) = Value
        End Set
    End Property

    Public Property Last_Faktor_SLS_F_Max() As Single
        Get
            Last_Faktor_SLS_F_Max = Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_F_Max)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_F_Max) = Value
        End Set
    End Property

    Public Property Last_Faktor_SLS_F_Min() As Single
        Get
            Last_Faktor_SLS_F_Min = Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_F_Min)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_F_Min) = Value
        End Set
    End Property

    Public Property Last_Faktor_SLS_QP_Max() As Single
        Get
            Last_Faktor_SLS_QP_Max = Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_Qp_Max)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_Qp_Max) = Value
        End Set
    End Property

    Public Property Last_Faktor_SLS_QP_Min() As Single
        Get
            Last_Faktor_SLS_QP_Min = Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_Qp_Min)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_SLS_Qp_Min) = Value
        End Set
    End Property

    Public Property Last_Faktor_Olycks_Max() As Single
        Get
            Last_Faktor_Olycks_Max = Faktor(Me.m_current, enumLastKomb.eLastKomb_Olycks_Max)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_Olycks_Max) = Value
        End Set
    End Property

    Public Property Last_Faktor_Olycks_Min() As Single
        Get
            Last_Faktor_Olycks_Min = Faktor(Me.m_current, enumLastKomb.eLastKomb_Olycks_Min)
        End Get
        Set(ByVal Value As Single)
            Faktor(Me.m_current, enumLastKomb.eLastKomb_Olycks_Min) = Value
        End Set
    End Property

    ''' <summary>
    ''' Default indexer that returns the current row's factor for any of the sixteen columns; for
    ''' example, obj(obj.LastKombMax) gives the max factor of the selected combination.
    ''' </summary>
    Default Public ReadOnly Property Last_Faktor(eLastKomb As enumLastKomb) As Single
        Get
            Return Faktor(Me.m_current, eLastKomb)
        End Get
    End Property

    ''' <summary>
    ''' Returns the same value as the default indexer for whatever column is passed, min or max.
    ''' </summary>
    Public ReadOnly Property Last_Faktor_Min(ByVal eLastKombMin As enumLastKomb) As Single
        Get
            Last_Faktor_Min = Faktor(Me.m_current, eLastKombMin)
        End Get
    End Property

    ''' <summary>
    ''' Turns the selected combination kind into its max column; for example, Lista.Index 5 (SLS_F)
    ''' gives eLastKomb_SLS_F_Max, column 10. A value outside 0 to 7 leaves eLast at 0, which is
    ''' eLastKomb_EQU_Max.
    ''' </summary>
    Public ReadOnly Property LastKombMax() As enumLastKomb
        Get
            Dim eLast As enumLastKomb

            Select Case Lista.Index
                Case enumLastKombLista.eLastKombLista_EQU
                    eLast = enumLastKomb.eLastKomb_EQU_Max
                Case enumLastKombLista.eLastKombLista_ULS_Ba
                    eLast = enumLastKomb.eLastKomb_ULS_Ba_Max
                Case enumLastKombLista.eLastKombLista_ULS_Bb_da2
                    eLast = enumLastKomb.eLastKomb_ULS_Bb_da2_Max
                Case enumLastKombLista.eLastKombLista_ULS_Bb_da3
                    eLast = enumLastKomb.eLastKomb_ULS_Bb_da3_Max
                Case enumLastKombLista.eLastKombLista_SLS_K
                    eLast = enumLastKomb.eLastKomb_SLS_K_Max
                Case enumLastKombLista.eLastKombLista_SLS_F
                    eLast = enumLastKomb.eLastKomb_SLS_F_Max
                Case enumLastKombLista.eLastKombLista_SLS_QP
                    eLast = enumLastKomb.eLastKomb_SLS_Qp_Max
                Case enumLastKombLista.eLastKombLista_Olycks
                    eLast = enumLastKomb.eLastKomb_Olycks_Max
            End Select
            Return eLast
        End Get
    End Property

    ''' <summary>
    ''' Counterpart that returns the min column, e.g. SLS_F gives column 11. A Lista.Index outside 0
    ''' to 7 also returns 0, eLastKomb_EQU_Max.
    ''' </summary>
    Public ReadOnly Property LastKombMin() As enumLastKomb
        Get
            Dim eLast As enumLastKomb
            Select Case Lista.Index
                Case enumLastKombLista.eLastKombLista_EQU
                    eLast = enumLastKomb.eLastKomb_EQU_Min
                Case enumLastKombLista.eLastKombLista_ULS_Ba
                    eLast = enumLastKomb.eLastKomb_ULS_Ba_Min
                Case enumLastKombLista.eLastKombLista_ULS_Bb_da2
                    eLast = enumLastKomb.eLastKomb_ULS_Bb_da2_Min
                Case enumLastKombLista.eLastKombLista_ULS_Bb_da3
                    eLast = enumLastKomb.eLastKomb_ULS_Bb_da3_Min
                Case enumLastKombLista.eLastKombLista_SLS_K
                    eLast = enumLastKomb.eLastKomb_SLS_K_Min
                Case enumLastKombLista.eLastKombLista_SLS_F
                    eLast = enumLastKomb.eLastKomb_SLS_F_Min
                Case enumLastKombLista.eLastKombLista_SLS_QP
                    eLast = enumLastKomb.eLastKomb_SLS_Qp_Min
                Case enumLastKombLista.eLastKombLista_Olycks
                    eLast = enumLastKomb.eLastKomb_Olycks_Min
            End Select
            Return eLast
        End Get
    End Property

    ''' <summary>
    ''' True for EQU, ULS_Ba, both Bb kinds and the accidental kind, and False for the three SLS
    ''' kinds. Any other Lista.Index also returns False.
    ''' </summary>
    Public ReadOnly Property AddImperfekt() As Boolean
        Get
            Dim bImperfekt As Boolean
            Select Case Lista.Index
                Case enumLastKombLista.eLastKombLista_EQU
                    bImperfekt = True
                Case enumLastKombLista.eLastKombLista_ULS_Ba
                    bImperfekt = True
                Case enumLastKombLista.eLastKombLista_ULS_Bb_da2
                    bImperfekt = True
                Case enumLastKombLista.eLastKombLista_ULS_Bb_da3
                    bImperfekt = True
                Case enumLastKombLista.eLastKombLista_SLS_K
                    bImperfekt = False
                Case enumLastKombLista.eLastKombLista_SLS_F
                    bImperfekt = False
                Case enumLastKombLista.eLastKombLista_SLS_QP
                    bImperfekt = False
                Case enumLastKombLista.eLastKombLista_Olycks
                    bImperfekt = True
            End Select
            Return bImperfekt
        End Get
    End Property

    ''' <summary>
    ''' Loads all factors from the CSV file at FilePath, replacing any values from DefaultInput. The
    ''' first line passes the column headings to clsPar.Init, and each later line fills the next
    ''' Faktor row, so rows match by position rather than by their Text. A row count other than
    ''' Antal only raises a message: the rows already read stay in Faktor, and the file name is
    ''' still stored.
    ''' </summary>
    Public Sub GetValuesFromCsvFile()
        Dim clsXML As New clsFileXMLBuffert
        Dim clsPar As New clsReadCsvValues
        Dim sz As String = ""
        Dim Row As Short

        ' In VB a string compared to Nothing is treated as the empty string, so an empty path also
        ' skips reading.
        If Not Me.mszFilePath = Nothing Then
            ' Names the sixteen factor columns in enumLastKomb order, so GetColValue(n) returns
            ' the value for column n of Faktor.
            clsPar.Cols = 16
            clsPar.Col = 0 : clsPar.ColName = "EQU_Max"
            clsPar.Col = 1 : clsPar.ColName = "EQU_Min"
            clsPar.Col = 2 : clsPar.ColName = "ULS_Ba_Max"
            clsPar.Col = 3 : clsPar.ColName = "ULS_Ba_Min"
            clsPar.Col = 4 : clsPar.ColName = "ULS_Bb_da2_Max"
            clsPar.Col = 5 : clsPar.ColName = "ULS_Bb_da2_Min"
            clsPar.Col = 6 : clsPar.ColName = "ULS_Bb_da3_Max"
            clsPar.Col = 7 : clsPar.ColName = "ULS_Bb_da3_Min"
            clsPar.Col = 8 : clsPar.ColName = "SLS_K_Max"
            clsPar.Col = 9 : clsPar.ColName = "SLS_K_Min"
            clsPar.Col = 10 : clsPar.ColName = "SLS_F_Max"
            clsPar.Col = 11 : clsPar.ColName = "SLS_F_Min"
            clsPar.Col = 12 : clsPar.ColName = "SLS_QP_Max"
            clsPar.Col = 13 : clsPar.ColName = "SLS_QP_Min"
            clsPar.Col = 14 : clsPar.ColName = "Olycks_Max"
            clsPar.Col = 15 : clsPar.ColName = "Olycks_Min"
            ' The whole file is read into the buffer and the read position is reset before GetRow
            ' walks through it line by line.
            clsXML.FilePath = mszFilePath
            clsXML.ReadFile()
            clsXML.Reset()
            'First line contains column headings
            Row = -1
            Do While clsXML.GetRow(sz)
                ' Trailing blanks are removed before the line reaches the parser.
                sz = RTrim(sz)
                ' Row -1 means the heading line has not been read yet.
                If Row = -1 Then
                    clsPar.Init(sz)
                    Row = 0
                Else
                    ' Parses the line into the sixteen named columns, which are then copied one by
                    ' one into the current Faktor row.
                    clsPar.ValuesFormCsvString(sz)
                    Faktor(Row, 0) = clsPar.GetColValue(0)
                    Faktor(Row, 1) = clsPar.GetColValue(1)
                    Faktor(Row, 2) = clsPar.GetColValue(2)
                    Faktor(Row, 3) = clsPar.GetColValue(3)
                    Faktor(Row, 4) = clsPar.GetColValue(4)
                    Faktor(Row, 5) = clsPar.GetColValue(5)
                    Faktor(Row, 6) = clsPar.GetColValue(6)
                    Faktor(Row, 7) = clsPar.GetColValue(7)
                    Faktor(Row, 8) = clsPar.GetColValue(8)
                    Faktor(Row, 9) = clsPar.GetColValue(9)
                    Faktor(Row, 10) = clsPar.GetColValue(10)
                    Faktor(Row, 11) = clsPar.GetColValue(11)
                    Faktor(Row, 12) = clsPar.GetColValue(12)
                    Faktor(Row, 13) = clsPar.GetColValue(13)
                    Faktor(Row, 14) = clsPar.GetColValue(14)
                    Faktor(Row, 15) = clsPar.GetColValue(15)
                    Row = Row + 1
                End If
            Loop
            ' With 46 rows expected, a file with only 45 data lines leaves the last row holding
            ' its earlier values, and this message is the only signal of it.
            If Not Row = mNoLoadCombRows Then
                MsgBox("Felaktigt antal lastkombinationsrader", MsgBoxStyle.Critical, "Läsning av lastkombinationer")
            End If
            ' Records the file name in the input parameters, so GetIndataParam can reload the same
            ' file later.
            cyraDex.InputParam.SetIndataParamText(enumInPar.eLastKomb_File_Name, mszFilePath, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Writes a heading line, then one line per row: the Text followed by the sixteen factors with
    ''' three decimals and a trailing semicolon, so 1.32165 becomes 1.322. ToString uses the current
    ''' culture's decimal separator. The column order is the same one GetValuesFromCsvFile reads
    ''' back.
    ''' </summary>
    Public Sub SetValuesToCsvFile()
        Dim clsXML As New clsFileXMLBuffert
        Dim sz As String = Nothing
        Dim i As Integer
        Dim e As enumLastKomb

        clsXML.FilePath = mszFilePath
        ' The heading starts with Text, so in the file each factor column sits one place to the
        ' right of its enumLastKomb value.
        clsXML.AdRow("Text;" &
                     "EQU_Max;" &
                     "EQU_Min;" &
                     "ULS_Ba_Max;" &
                     "ULS_Ba_Min;" &
                     "ULS_Bb_da2_Max;" &
                     "ULS_Bb_da2_Min;" &
                     "ULS_Bb_da3_Max;" &
                     "ULS_Bb_da3_Min;" &
                     "SLS_K_Max;" &
                     "SLS_K_Min;" &
                     "SLS_F_Max;" &
                     "SLS_F_Min;" &
                     "SLS_Qp_Max;" &
                     "SLS_Qp_Min;" &
                     "Olycks_Max;" &
                     "Olycks_Min;")
        ' Writes rows 0 to Antal - 1 in Index order, the order the reader later maps back by
        ' position.
        For i = 0 To Antal - 1
            sz = Index(i).text & ";"
            ' Walks the enum from column 0 to column 15, so each line is written in enumLastKomb
            ' order.
            For e = enumLastKomb.eLastKomb_EQU_Max To enumLastKomb.eLastKomb_Olycks_Min
                sz = sz & Faktor(i, e).ToString("0.000") & ";"
            Next e
            clsXML.AdRow(sz)
        Next i
        ' Nothing reaches the file until this call; the lines before are only buffered.
        clsXML.WriteFile()
    End Sub

    ''' <summary>
    ''' Stores the current path as the input parameter without reading or writing the file.
    ''' </summary>
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamText(enumInPar.eLastKomb_File_Name, mszFilePath, 0, 0)
    End Sub

    ''' <summary>
    ''' Restores the path from the input parameters and reads the factors, but only when that
    ''' parameter is defined; otherwise the path and the factors stay as they are.
    ''' </summary>
    Public Sub GetIndataParam()
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLastKomb_File_Name, 0, 0) Then
            mszFilePath = cyraDex.InputParam.GetIndataParamText(enumInPar.eLastKomb_File_Name, 0, 0)
            GetValuesFromCsvFile()
        End If
    End Sub

    ''' <summary>
    ''' Writes two report tables with one line per row, labelled by Beskrivning. The first holds the
    ''' EQU and ULS columns, the second the SLS and accident columns.
    ''' </summary>
    Public Sub RapportLastkombinationer()
        Dim i As Integer

        cyraDex.Doc.AddText("Lastkombinationer")
        cyraDex.Doc.AddRows(1)

        'Tabell 1
        cyraDex.Doc.BeginTable(5)
        cyraDex.Doc.AddText("Lastkomb                      EQU        ULSBa      ULSBb_da2  ULSBb_da3")
        cyraDex.Doc.AddText("                              max  min   max  min   max  min   max  min")
        ' The tables read the combination object reached through cyraDex, not this instance, and
        ' leave its Current at the last row.
        For i = 0 To cyraDex.Construction.Lasteffekt.LastKomb.Comb.Antal - 1
            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Current = i
            With cyraDex.Construction.Lasteffekt.LastKomb.Comb
                ' Each line pairs a format list with the row's label and eight factors, giving max
                ' before min for each combination kind.
                cyraDex.Doc.AddWrite(
                    {"A", "T30", "F5.2", "F5.2", "F6.2", "F5.2", "F6.2", "F5.2", "F6.2", "F5.2"},
                    New Object() {
                    .Beskrivning,
                    .Last_Faktor_EQU_Max,
                    .Last_Faktor_EQU_Min,
                    .Last_Faktor_ULS_Ba_Max,
                    .Last_Faktor_ULS_Ba_Min,
                    .Last_Faktor_ULS_Bb_da2_Max,
                    .Last_Faktor_ULS_Bb_da2_Min,
                    .Last_Faktor_Bb_da3_Max,
                    .Last_Faktor_Bb_da3_Min})
            End With
        Next i
        cyraDex.Doc.EndTable()
        'Tabell 2
        cyraDex.Doc.BeginTable(5)
        cyraDex.Doc.AddRows(1)
        ' The second table repeats the first table's layout for the SLS_K, SLS_F, SLS_QP and
        ' accident columns.
        cyraDex.Doc.AddText("Lastkomb                      SLSK       SLS        SLSQP      Olycks")
        cyraDex.Doc.AddText("                              max  min   max  min   max  min   max  min")
        ' Again walks every row of the same reached object, so that object's Current also ends on
        ' its last row after this table.
        For i = 0 To cyraDex.Construction.Lasteffekt.LastKomb.Comb.Antal - 1
            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Current = i
            With cyraDex.Construction.Lasteffekt.LastKomb.Comb
                cyraDex.Doc.AddWrite(
                    {"A", "T30", "F5.2", "F5.2", "F6.2", "F5.2", "F6.2", "F5.2", "F6.2", "F5.2"},
                    New Object() {
                    .Beskrivning,
                    .Last_Faktor_SLS_K_Max,
                    .Last_Faktor_SLS_K_Min,
                    .Last_Faktor_SLS_F_Max,
                    .Last_Faktor_SLS_F_Min,
                    .Last_Faktor_SLS_QP_Max,
                    .Last_Faktor_SLS_QP_Min,
                    .Last_Faktor_Olycks_Max,
                    .Last_Faktor_Olycks_Min})
            End With
        Next i
        cyraDex.Doc.EndTable()
    End Sub

End Class
