''' <summary>
''' Holds one row of section forces, moments about y and z and a normal force, each for a Brott set
''' and a Bruks set, and moves rows between these fields and the rows stored through
''' cyraDex.Construction. Save and Load convert by a factor of 1000 between the field values and the
''' stored ones. GetIndataParam and SetIndataParam pass every row between InputParam and storage
''' through these fields, and GetValuesFromCsvFile fills rows from a CSV file. The fields act as a
''' one-row buffer, so each row goes through them in turn.
''' </summary>
Public Class clsKrafterBBK2ax
Public SMdyBrott As New clsFlyttal
Public SMdzBrott As New clsFlyttal
Public SNdBrott As New clsFlyttal
Public SMdyBruks As New clsFlyttal
Public SMdzBruks As New clsFlyttal
Public SNdBruks As New clsFlyttal

Public Hojd As New clsFlyttal
Public Nexc As New clsFlyttal
''' <summary>
''' Number of stored rows; it is -1 while GetValuesFromCsvFile is still waiting for the header row.
''' </summary>
Private m_Antal As Short
Private m_Hojd As Single

Public Sub New()

    SMdyBrott.MinTal = -999999.9
    SMdyBrott.MaxTal = 999999.9
    SMdyBrott.FormatTal = "######0.0"
    ' Moments start at 100 here, while the normal forces get no start value.
    SMdyBrott.num = 100.0

    SMdzBrott.MinTal = -999999.9
    SMdzBrott.MaxTal = 999999.9
    SMdzBrott.FormatTal = "######0.0"
    SMdzBrott.num = 100.0

    SNdBrott.MinTal = -999999.9
    SNdBrott.MaxTal = 999999.9
    SNdBrott.FormatTal = "######0.0"

    SMdyBruks.MinTal = -999999.9
    SMdyBruks.MaxTal = 999999.9
    SMdyBruks.FormatTal = "######0.0"
    SMdyBruks.num = 100.0

    SMdzBruks.MinTal = -999999.9
    SMdzBruks.MaxTal = 999999.9
    SMdzBruks.FormatTal = "######0.0"
    SMdzBruks.num = 100.0

    SNdBruks.MinTal = -999999.9
    SNdBruks.MaxTal = 999999.9
    SNdBruks.FormatTal = "######0.0"

    m_Antal = 0

    Call Modifierad()

End Sub

Public Property antal() As Short
    Get
        antal = m_Antal
    End Get
    Set(ByVal Value As Short)
        m_Antal = Value
    End Set
End Property

Public Function Modifierad() As Boolean
    ' True if any of the six force values reports a change; Hojd and Nexc are not part of the
    ' check.
    Modifierad = SMdyBrott.Modifierad Or SMdzBrott.Modifierad Or SNdBrott.Modifierad Or SMdyBruks.Modifierad Or SMdzBruks.Modifierad Or SNdBruks.Modifierad
End Function

Public Sub SetIndataParam()

    ' Each row is loaded into the fields from storage and then written to InputParam at index nr;
    ' the row count is written after the loop.
    For nr As Integer = 0 To m_Antal - 1

        Call Load(CShort(nr))
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_bruks_rad_Smdy, SMdyBruks.num, nr, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_bruks_rad_Smdz, SMdzBruks.num, nr, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Bruks_rad_SNd, SNdBruks.num, nr, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Smdy, SMdyBrott.num, nr, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Smdz, SMdzBrott.num, nr, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sNd, SNdBrott.num, nr, 0)
    Next
    cyraDex.InputParam.SetIndataParamInteger(enumInPar.eSnittkraft_antal, m_Antal, 0, 0)
End Sub

Public Sub GetIndataParam()

    ' The count is read first; each row then passes through the fields into storage with Save, so
    ' the fields end up holding the last row.
    m_Antal = CShort(cyraDex.InputParam.GetIndataParamInteger(enumInPar.eSnittkraft_antal, 0, 0))


    For nr As Integer = 0 To m_Antal - 1

        SMdyBruks.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_bruks_rad_Smdy, nr, 0)
        SMdzBruks.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_bruks_rad_Smdz, nr, 0)
        SNdBruks.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Bruks_rad_SNd, nr, 0)
        SMdyBrott.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Smdy, nr, 0)
        SMdzBrott.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Smdz, nr, 0)
        SNdBrott.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sNd, nr, 0)

        Call Save(CShort(nr))
    Next
    Call Modifierad()

End Sub


Public Function SMd_ToolTipText() As String
    SMd_ToolTipText = "Momentet är positivt vid dragen underkant"
End Function

Public Function SNd_ToolTipText() As String
    SNd_ToolTipText = "Normalkraften är positiv för draget tvärsnitt"
End Function

Public Sub Save(ByVal nr As Short)
    'sparar en snittkraftrad

    Dim sndact As Single
    Dim smdyact As Single
    Dim smdzact As Single
    ' Stored values are the field values divided by 1000, e.g. 100.0 is saved as 0.1; row nr is
    ' stored as nr + 1, with 3 for the Brott set and 2 for the Bruks set.
    sndact = SNdBrott.num / 1000
    smdyact = SMdyBrott.num / 1000
    smdzact = SMdzBrott.num / 1000
    cyraDex.Construction.SnittKrafter2ax(nr + 1, 3, sndact, smdyact, smdzact, "SAVE") ' Brottgräns
    sndact = SNdBruks.num / 1000
    smdyact = SMdyBruks.num / 1000
    smdzact = SMdzBruks.num / 1000
    cyraDex.Construction.SnittKrafter2ax(nr + 1, 2, sndact, smdyact, smdzact, "SAVE") ' Bruksgräns
End Sub

Public Sub Load(ByVal nr As Short)
    'hämtar app.Snittkraftrad

    Dim sndact As Single
    Dim smdyact As Single
    Dim smdzact As Single
    cyraDex.Construction.SnittKrafter2ax(nr + 1, 3, sndact, smdyact, smdzact, "LOAD") ' Brottgräns

    ' Reverses Save, so 0.1 read back becomes 100.
    SNdBrott.num = sndact * 1000
    SMdyBrott.num = smdyact * 1000
    SMdzBrott.num = smdzact * 1000
    cyraDex.Construction.SnittKrafter2ax(nr + 1, 2, sndact, smdyact, smdzact, "LOAD") ' Bruksgräns

    SNdBruks.num = sndact * 1000
    SMdyBruks.num = smdyact * 1000
    SMdzBruks.num = smdzact * 1000

End Sub

Public Sub GetValuesFromCsvFile(ByVal szFilePath As String)

    Dim clsFileXMLBuffert As New clsFileXMLBuffert
    Dim clsReadCsvValues As New clsReadCsvValues
    Dim szDummyRow As String = ""

    ' Column indices 0 to 5 must match the GetColValue indices below and the enumKrafterBBK06
    ' values.
    clsReadCsvValues.Cols = 6
    clsReadCsvValues.Col = 0
    clsReadCsvValues.ColName = "Sndbrott"
    clsReadCsvValues.Col = 1
    clsReadCsvValues.ColName = "Smdybrott"
    clsReadCsvValues.Col = 2
    clsReadCsvValues.ColName = "Smdzbrott"
    clsReadCsvValues.Col = 3
    clsReadCsvValues.ColName = "Sndbruks"
    clsReadCsvValues.Col = 4
    clsReadCsvValues.ColName = "Smdybruks"
    clsReadCsvValues.Col = 5
    clsReadCsvValues.ColName = "Smdzbruks"

    clsFileXMLBuffert.FilePath = szFilePath
    clsFileXMLBuffert.ReadFile()
    clsFileXMLBuffert.Reset()
    ' The first row read sets up the column reader, and each later row is saved as row m_Antal, so
    ' after the loop m_Antal counts the data rows; an empty file leaves it at -1.
    m_Antal = -1

    Do While clsFileXMLBuffert.GetRow(szDummyRow)

        szDummyRow = RTrim(szDummyRow)

        If m_Antal = -1 Then
            clsReadCsvValues.Init(szDummyRow)
            m_Antal = 0
        Else
            clsReadCsvValues.ValuesFormCsvString(szDummyRow)
            SNdBrott.txt = clsReadCsvValues.GetColValue(0)
            SMdyBrott.txt = clsReadCsvValues.GetColValue(1)
            SMdzBrott.txt = clsReadCsvValues.GetColValue(2)
            SNdBruks.txt = clsReadCsvValues.GetColValue(3)
            SMdyBruks.txt = clsReadCsvValues.GetColValue(4)
            SMdzBruks.txt = clsReadCsvValues.GetColValue(5)
            Call Save(m_Antal)
            m_Antal += 1
        End If

    Loop
End Sub

''' <summary>
''' Matches the column indices set up in GetValuesFromCsvFile.
''' </summary>
Public Enum enumKrafterBBK06 As Integer
    eSndbrott = 0
    eSmdybrott = 1
    eSmdzbrott = 2
    eSndbruks = 3
    eSmdybruks = 4
    eSmdzbruks = 5
End Enum

End Class
