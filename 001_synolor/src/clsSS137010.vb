''' <summary>
''' Holds one edge's environment inputs: a corrosion flag, an exposure class, a lifetime class, a
''' vctekv choice and a Montagearmering number. From these it looks up the cm, wk and zeta values in
''' two fixed tables. Each lookup is rerun on every read of cm, cmtolerans, wk or zeta, so the
''' private m_ fields only cache the latest result. CalcCm also moves vctekv to an allowed choice
''' when the exposure class does not permit the current one. The Kant setter loads the stored
''' settings for the chosen edge, and SaveSettings writes them back under keys with the matching _OK
''' or _UK suffix.
''' </summary>
Public Class clsSS137010
    ''' <summary>
    ''' One CMLista row, holding a cm value for each Livslangsklass choice; CalcCm reads the column
    ''' that matches Livslangsklass.Index.
    ''' </summary>
    Structure typeCM
        Dim cmL100 As Short
        Dim cmL50 As Short
        Dim cmL20 As Short
    End Structure

    ''' <summary>
    ''' One wkzetaLista row, holding a wk and zeta pair for each lifetime choice; Calcwkzeta reads
    ''' the K columns when Korrosionskanslig is set and the plain columns otherwise.
    ''' </summary>
    Structure typewkzeta
        Dim wkL100K As Single
        Dim wkL50K As Single
        Dim wkL20K As Single
        Dim wkL100 As Single
        Dim wkL50 As Single
        Dim wkL20 As Single
        Dim zetaL100K As Single
        Dim zetaL50K As Single
        Dim zetaL20K As Single
        Dim zetaL100 As Single
        Dim zetaL50 As Single
        Dim zetaL20 As Single
    End Structure

    ''' <summary>
    ''' Twenty rows, 0 to 19, each picked by CalcCm from a pairing of exposure class and vctekv.
    ''' </summary>
    Private CMLista(19) As typeCM
    ''' <summary>
    ''' Calcwkzeta only selects rows 0 to 4, and those are the only rows filled in.
    ''' </summary>
    Private wkzetaLista(6) As typewkzeta

    Public Korrosionskanslig As clsCheckJN
    Public Livslangsklass As clsAlternativLista
    Public Exponeringsklass As clsAlternativLista
    Public vctekv As clsAlternativLista
    Public Montagearmering As clsFlyttal


    ''' <summary>
    ''' Chooses which suffix, _OK or _UK, the registry keys use, and is passed to the
    ''' input-parameter calls as the edge.
    ''' </summary>
    Private m_Id As enumKant
    ''' <summary>
    ''' Caches the results of CalcCm and Calcwkzeta; every public getter recomputes them before
    ''' reading.
    ''' </summary>
    Private m_cm As Single
    Private m_wk As Single
    Private m_zeta As Single
    ''' <summary>
    ''' Builds the option lists, fills both tables, applies the defaults and then computes once, so
    ''' the caches are valid before the first read. Each list index is the position in which the
    ''' item was added, which is why the numeric cases in CalcCm line up with these strings.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Exponeringsklass = New clsAlternativLista
        Exponeringsklass.MaxAntal = 11
        Exponeringsklass.AddItem = "X0"
        Exponeringsklass.AddItem = "XC1"
        Exponeringsklass.AddItem = "XC2"
        Exponeringsklass.AddItem = "XC3"
        Exponeringsklass.AddItem = "XC4"
        Exponeringsklass.AddItem = "XS1"
        Exponeringsklass.AddItem = "XS2"
        Exponeringsklass.AddItem = "XS3"
        Exponeringsklass.AddItem = "XD1"
        Exponeringsklass.AddItem = "XD2"
        Exponeringsklass.AddItem = "XD3"

        vctekv = New clsAlternativLista
        vctekv.MaxAntal = 7
        vctekv.AddItem = "0,35"
        vctekv.AddItem = "0,40"
        vctekv.AddItem = "0,45"
        vctekv.AddItem = "0,50"
        vctekv.AddItem = "0,55"
        vctekv.AddItem = "0,60"
        vctekv.AddItem = "0,90"

        Livslangsklass = New clsAlternativLista
        Livslangsklass.MaxAntal = 3
        Livslangsklass.AddItem = "L20"
        Livslangsklass.AddItem = "L50"
        Livslangsklass.AddItem = "L100"

        ' Row 0 serves Exponeringsklass index 0 ("X0"), which accepts any vctekv; each later row
        ' matches one case in CalcCm.
        CMLista(0).cmL100 = 0
        CMLista(0).cmL50 = 0
        CMLista(0).cmL20 = 0
        CMLista(1).cmL100 = 15
        CMLista(1).cmL50 = 10
        CMLista(1).cmL20 = 10
        CMLista(2).cmL100 = 10
        CMLista(2).cmL50 = 10
        CMLista(2).cmL20 = 10
        CMLista(3).cmL100 = 25
        CMLista(3).cmL50 = 20
        CMLista(3).cmL20 = 15
        CMLista(4).cmL100 = 20
        CMLista(4).cmL50 = 15
        CMLista(4).cmL20 = 10
        CMLista(5).cmL100 = 15
        CMLista(5).cmL50 = 10
        CMLista(5).cmL20 = 10
        CMLista(6).cmL100 = 25
        CMLista(6).cmL50 = 20
        CMLista(6).cmL20 = 15
        CMLista(7).cmL100 = 20
        CMLista(7).cmL50 = 15
        CMLista(7).cmL20 = 10
        CMLista(8).cmL100 = 30
        CMLista(8).cmL50 = 25
        CMLista(8).cmL20 = 15
        CMLista(9).cmL100 = 25
        CMLista(9).cmL50 = 20
        CMLista(9).cmL20 = 15
        CMLista(10).cmL100 = 40
        CMLista(10).cmL50 = 30
        CMLista(10).cmL20 = 25
        CMLista(11).cmL100 = 35
        CMLista(11).cmL50 = 30
        CMLista(11).cmL20 = 20
        CMLista(12).cmL100 = 30
        CMLista(12).cmL50 = 25
        CMLista(12).cmL20 = 20
        CMLista(13).cmL100 = 45
        CMLista(13).cmL50 = 30
        CMLista(13).cmL20 = 25
        CMLista(14).cmL100 = 40
        CMLista(14).cmL50 = 30
        CMLista(14).cmL20 = 25
        CMLista(15).cmL100 = 50
        CMLista(15).cmL50 = 40
        CMLista(15).cmL20 = 30
        CMLista(16).cmL100 = 45
        CMLista(16).cmL50 = 35
        CMLista(16).cmL20 = 25
        CMLista(17).cmL100 = 40
        CMLista(17).cmL50 = 30
        CMLista(17).cmL20 = 25
        CMLista(18).cmL100 = 45
        CMLista(18).cmL50 = 35
        CMLista(18).cmL20 = 25
        CMLista(19).cmL100 = 40
        CMLista(19).cmL50 = 30
        CMLista(19).cmL20 = 25

        ' Only rows 0 to 4 are used, matching the five groups that Calcwkzeta forms from the
        ' exposure class.
        wkzetaLista(0).zetaL100K = 1.0!
        wkzetaLista(0).wkL100K = 0.4!
        wkzetaLista(0).zetaL50K = 0.9!
        wkzetaLista(0).wkL50K = 0.45!
        wkzetaLista(0).zetaL20K = 0.0!
        wkzetaLista(0).wkL20K = 0.0!
        wkzetaLista(0).zetaL100 = 0.9!
        wkzetaLista(0).wkL100 = 0.45!
        wkzetaLista(0).zetaL50 = 0.0!
        wkzetaLista(0).wkL50 = 0.0!
        wkzetaLista(0).zetaL20 = 0.0!
        wkzetaLista(0).wkL20 = 0.0!

        wkzetaLista(1).zetaL100K = 1.2!
        wkzetaLista(1).wkL100K = 0.3!
        wkzetaLista(1).zetaL50K = 1.0!
        wkzetaLista(1).wkL50K = 0.4!
        wkzetaLista(1).zetaL20K = 0.9!
        wkzetaLista(1).wkL20K = 0.45!
        wkzetaLista(1).zetaL100 = 1.0!
        wkzetaLista(1).wkL100 = 0.4!
        wkzetaLista(1).zetaL50 = 0.9!
        wkzetaLista(1).wkL50 = 0.45!
        wkzetaLista(1).zetaL20 = 0.0!
        wkzetaLista(1).wkL20 = 0.0!

        wkzetaLista(2).zetaL100K = 1.5!
        wkzetaLista(2).wkL100K = 0.2!
        wkzetaLista(2).zetaL50K = 1.2!
        wkzetaLista(2).wkL50K = 0.3!
        wkzetaLista(2).zetaL20K = 1.0!
        wkzetaLista(2).wkL20K = 0.4!
        wkzetaLista(2).zetaL100 = 1.2!
        wkzetaLista(2).wkL100 = 0.3!
        wkzetaLista(2).zetaL50 = 1.0!
        wkzetaLista(2).wkL50 = 0.4!
        wkzetaLista(2).zetaL20 = 1.0!
        wkzetaLista(2).wkL20 = 0.0!

        wkzetaLista(3).zetaL100K = 1.8!
        wkzetaLista(3).wkL100K = 0.15!
        wkzetaLista(3).zetaL50K = 1.5!
        wkzetaLista(3).wkL50K = 0.2!
        wkzetaLista(3).zetaL20K = 1.2!
        wkzetaLista(3).wkL20K = 0.3!
        wkzetaLista(3).zetaL100 = 1.5!
        wkzetaLista(3).wkL100 = 0.2!
        wkzetaLista(3).zetaL50 = 1.2!
        wkzetaLista(3).wkL50 = 0.3!
        wkzetaLista(3).zetaL20 = 1.0!
        wkzetaLista(3).wkL20 = 0.4!

        wkzetaLista(4).zetaL100K = 2.0!
        wkzetaLista(4).wkL100K = 0.1!
        wkzetaLista(4).zetaL50K = 1.8!
        wkzetaLista(4).wkL50K = 0.15!
        wkzetaLista(4).zetaL20K = 1.5!
        wkzetaLista(4).wkL20K = 0.2!
        wkzetaLista(4).zetaL100 = 1.8!
        wkzetaLista(4).wkL100 = 0.15!
        wkzetaLista(4).zetaL50 = 1.5!
        wkzetaLista(4).wkL50 = 0.2!
        wkzetaLista(4).zetaL20 = 1.2!
        wkzetaLista(4).wkL20 = 0.3!

        ' The range 0.001 to 0.099 and the default 0.012 are enforced or used by clsFlyttal; this
        ' class reads none of them.
        Montagearmering = New clsFlyttal
        Montagearmering.MinTal = 0.001
        Montagearmering.MaxTal = 0.099
        Montagearmering.FormatTal = "###.0"
        Montagearmering.num = 0.012
        ' Korrosionskanslig must already exist here, which is why New creates it before calling
        ' this routine.
        Korrosionskanslig.Value = False
        Livslangsklass.Index = 2 'L100
        ' Index 8 is "XD1". With vctekv index 2 ("0,45") and L100, CalcCm picks row 8 and gets cm
        ' 30, and Calcwkzeta picks row 3 and gets wk 0.2 and zeta 1.5.
        Exponeringsklass.Index = 8
        vctekv.Index = 2 '0.45
        m_Id = enumKant.eok
        CalcCm()
        Calcwkzeta()
    End Sub

    ''' <summary>
    ''' Creates Korrosionskanslig first because the initializer assigns its Value.
    ''' </summary>
    Public Sub New()
        Korrosionskanslig = New clsCheckJN
        Call Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' Switching edge replaces the current inputs with that edge's saved registry values; a key
    ''' that is missing keeps the value already held.
    ''' </summary>
    Public WriteOnly Property Kant() As enumKant
        Set(ByVal Value As enumKant)
            m_Id = Value
            GetSettings()
        End Set
    End Property
    ''' <summary>
    ''' The wk and zeta getters both recompute, so they always reflect the current list choices.
    ''' </summary>
    Public ReadOnly Property wk() As Single
        Get
            Calcwkzeta()
            wk = m_wk
        End Get
    End Property
    Public ReadOnly Property zeta() As Single
        Get
            Calcwkzeta()
            zeta = m_zeta
        End Get
    End Property

    ''' <summary>
    ''' The result never drops below 35. With the defaults, m_cm is 30, so this returns 35.
    ''' </summary>
    Public ReadOnly Property cm() As Single
        Get
            CalcCm()
            If (m_cm < 35) Then
                cm = 35
            Else
                cm = m_cm
            End If
        End Get
    End Property

    ''' <summary>
    ''' Adds 10 to the raw table value, without the floor of 35 applied in cm. For example, 30 gives
    ''' 40.
    ''' </summary>
    Public ReadOnly Property cmtolerans() As Single
        Get
            CalcCm()
            cmtolerans = m_cm + 10
        End Get
    End Property
    ''' <summary>
    ''' Returns True when CalcCm had to replace the vctekv choice, so a caller can refresh what it
    ''' shows.
    ''' </summary>
    Public Function Update() As Boolean
        Update = CalcCm()
    End Function

    ''' <summary>
    ''' Maps exposure class and vctekv to a CMLista row, then takes the column for the lifetime
    ''' class. If the pair has no row, vctekv is set to the highest allowed index and the lookup
    ''' runs again.
    ''' </summary>
    Private Function CalcCm() As Boolean
        Dim Index As Short
        Dim rval As Boolean = False

        Index = -1
        ' Runs at most twice for exposure indices 0 to 10, because the repair step always sets a
        ' vctekv index that the next pass accepts.
        Do While Index = -1
            Select Case Exponeringsklass.Index
                Case 0
                    Index = 0
                Case 1
                    Select Case vctekv.Index
                        Case 6
                            Index = 1
                        Case 0, 1, 2, 3, 4, 5
                            Index = 2
                    End Select
                Case 2
                    Select Case vctekv.Index
                        Case 5
                            Index = 3
                        Case 4
                            Index = 4
                        Case 0, 1, 2, 3
                            Index = 5
                    End Select
                Case 3, 4
                    Select Case vctekv.Index
                        Case 4
                            Index = 6
                        Case 0, 1, 2, 3
                            Index = 7
                    End Select
                Case 5, 8
                    Select Case vctekv.Index
                        Case 2
                            Index = 8
                        Case 0, 1
                            Index = 9
                    End Select
                Case 9
                    Select Case vctekv.Index
                        Case 2
                            Index = 10
                        Case 1
                            Index = 11
                        Case 0
                            Index = 12
                    End Select
                Case 10
                    Select Case vctekv.Index
                        Case 1
                            Index = 13
                        Case 0
                            Index = 14
                    End Select
                Case 6
                    Select Case vctekv.Index
                        Case 2
                            Index = 15
                        Case 1
                            Index = 16
                        Case 0
                            Index = 17
                    End Select
                Case 7
                    Select Case vctekv.Index
                        Case 1
                            Index = 18
                        Case 0
                            Index = 19
                    End Select
            End Select

            ' For example, exposure index 2 ("XC2") with vctekv index 6 ("0,90") finds no row.
            ' vctekv becomes 5, and the second pass picks row 3.
            If (Index = -1) Then
                rval = True
                Select Case Exponeringsklass.Index
                    Case 1
                        vctekv.Index = 6
                    Case 2
                        vctekv.Index = 5
                    Case 3, 4
                        vctekv.Index = 4
                    Case 5, 8
                        vctekv.Index = 2
                    Case 9
                        vctekv.Index = 2
                    Case 10
                        vctekv.Index = 1
                    Case 6
                        vctekv.Index = 2
                    Case 7
                        vctekv.Index = 1
                End Select
            End If
        Loop

        ' Index 2 is L100, 1 is L50 and 0 is L20, following the order in which Livslangsklass
        ' items were added.
        Select Case Livslangsklass.Index
            Case 2
                m_cm = CMLista(Index).cmL100
            Case 1
                m_cm = CMLista(Index).cmL50
            Case 0
                m_cm = CMLista(Index).cmL20
        End Select
        Return rval

    End Function
    ''' <summary>
    ''' Groups the exposure classes into five rows and then picks the wk and zeta pair for the
    ''' lifetime and corrosion flag. vctekv plays no part in this lookup.
    ''' </summary>
    Private Sub Calcwkzeta()
        Dim Index As Integer = -1

        Select Case Exponeringsklass.Index
            Case 0, 1
                Index = 0
            Case 2
                Index = 1
            Case 3, 4
                Index = 2
            Case 5, 6, 8, 9
                Index = 3
            Case 7, 10
                Index = 4
        End Select

        ' For example, exposure index 3 with the flag set and L50 reads row 2, giving wk 0.3 and
        ' zeta 1.2.
        If (Korrosionskanslig.Value) Then
            Select Case Livslangsklass.Index
                Case 2
                    m_wk = wkzetaLista(Index).wkL100K
                    m_zeta = wkzetaLista(Index).zetaL100K
                Case 1
                    m_wk = wkzetaLista(Index).wkL50K
                    m_zeta = wkzetaLista(Index).zetaL50K
                Case 0
                    m_wk = wkzetaLista(Index).wkL20K
                    m_zeta = wkzetaLista(Index).zetaL20K
            End Select
        Else
            Select Case Livslangsklass.Index
                Case 2
                    m_wk = wkzetaLista(Index).wkL100
                    m_zeta = wkzetaLista(Index).zetaL100
                Case 1
                    m_wk = wkzetaLista(Index).wkL50
                    m_zeta = wkzetaLista(Index).zetaL50
                Case 0
                    m_wk = wkzetaLista(Index).wkL20
                    m_zeta = wkzetaLista(Index).zetaL20
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Lists the vctekv values allowed for each exposure class as hundredths. The allowed sets
    ''' match the indices that CalcCm accepts: case 1 allows all seven, and case 10 allows only
    ''' indices 0 and 1.
    ''' </summary>
    Public Function vctekvtxt() As String
        Select Case Exponeringsklass.Index
            Case 1
                Return "35,40,45,50,55,60,90"
            Case 2
                Return "35,40,45,50,55,60"
            Case 3, 4
                Return "35,40,45,50,55"
            Case 5, 8
                Return "35,40,45"
            Case 9
                Return "35,40,45"
            Case 10
                Return "35,40"
            Case 6
                Return "35,40,45"
            Case 7
                Return "35,40"
        End Select
        ' Exposure index 0 has no restriction, so no text is returned.
        Return Nothing
    End Function


    ''' <summary>
    ''' Uses Or rather than OrElse, so Modifierad is called on all four members.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Modifierad = Korrosionskanslig.Modifierad() _
                   Or Exponeringsklass.Modifierad() _
                   Or vctekv.Modifierad() _
                   Or Livslangsklass.Modifierad()
    End Function
    ''' <summary>
    ''' Stores three inputs as text and vctekv as its list index, keyed by edge.
    ''' </summary>
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSS137010_Korrosionskanslig, Korrosionskanslig.ValueJN, m_Id, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSS137010_Exponeringsklass, Exponeringsklass.text, m_Id, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSS137010_Livslangsklass, Livslangsklass.text, m_Id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSS137010_vctekv, vctekv.Index, m_Id, 0)
    End Sub

    Public Sub GetIndataParam()
        Korrosionskanslig.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eSS137010_Korrosionskanslig, m_Id, 0)
        Exponeringsklass.text = cyraDex.InputParam.GetIndataParamText(enumInPar.eSS137010_Exponeringsklass, m_Id, 0)
        Livslangsklass.text = cyraDex.InputParam.GetIndataParamText(enumInPar.eSS137010_Livslangsklass, m_Id, 0)
        ' Reads back the index written by SetIndataParam and converts it to an integer for the
        ' list.
        vctekv.Index = CInt(cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSS137010_vctekv, m_Id, 0))
    End Sub

    ''' <summary>
    ''' Writes the four inputs to the key set for the current edge; vctekv is stored as its index
    ''' text.
    ''' </summary>
    Private Sub SaveSettings()
        If (m_Id = enumKant.eok) Then
            SaveSetting("CAEBBK", "Miljo", "Korrosionskanslig_OK", Korrosionskanslig.ValueJN)
            SaveSetting("CAEBBK", "Miljo", "Exponeringsklass_OK", Exponeringsklass.text)
            SaveSetting("CAEBBK", "Miljo", "Livslangsklass_OK", Livslangsklass.text)
            SaveSetting("CAEBBK", "Miljo", "vctekv_OK", CStr(vctekv.Index))
        Else
            SaveSetting("CAEBBK", "Miljo", "Korrosionskanslig_UK", Korrosionskanslig.ValueJN)
            SaveSetting("CAEBBK", "Miljo", "Exponeringsklass_UK", Exponeringsklass.text)
            SaveSetting("CAEBBK", "Miljo", "Livslangsklass_UK", Livslangsklass.text)
            SaveSetting("CAEBBK", "Miljo", "vctekv_UK", CStr(vctekv.Index))
        End If
    End Sub

    ''' <summary>
    ''' Each default is the current value, so a missing key leaves that input unchanged; the
    ''' corrosion flag defaults to "N".
    ''' </summary>
    Private Sub GetSettings()
        On Error GoTo err_Renamed
        Dim strBuf As String

        If (m_Id = enumKant.eok) Then
            Korrosionskanslig.ValueJN = GetSetting("CAEBBK", "Miljo", "Korrosionskanslig_OK", "N")
            Exponeringsklass.text = GetSetting("CAEBBK", "Miljo", "Exponeringsklass_OK", "" & Exponeringsklass.text)
            Livslangsklass.text = GetSetting("CAEBBK", "Miljo", "Livslangsklass_OK", "" & Livslangsklass.text)
            ' A stored value that is not numeric raises an error in CInt, and control jumps to the
            ' handler. Inputs already read in this call keep their new values.
            vctekv.Index = CInt(GetSetting("CAEBBK", "Miljo", "vctekv_OK", "" & vctekv.Index))
        Else
            Korrosionskanslig.ValueJN = GetSetting("CAEBBK", "Miljo", "Korrosionskanslig_UK", "N")
            Exponeringsklass.text = GetSetting("CAEBBK", "Miljo", "Exponeringsklass_UK", "" & Exponeringsklass.text)
            Livslangsklass.text = GetSetting("CAEBBK", "Miljo", "Livslangsklass_UK", "" & Livslangsklass.text)
            vctekv.Index = CInt(GetSetting("CAEBBK", "Miljo", "vctekv_UK", "" & vctekv.Index))
        End If
        Exit Sub
' Builds a message from Err and returns without raising it again.
err_Renamed:
        strBuf = ""
        strBuf = "Error # " & Str(Err.Number) & " was generated by " _
                    & Err.Source & Chr(13) & Err.Description
    End Sub
    ''' <summary>
    ''' Saves the current inputs for the current edge.
    ''' </summary>
    Private Sub Class_Terminate_Renamed()
        SaveSettings()
    End Sub

End Class
