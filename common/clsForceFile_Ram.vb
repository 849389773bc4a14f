''' <summary>
''' The bar loads of the frame (clsForceFile_bas.List): editing, the input file, the report, and
''' the load cases that the frame analysis (clsFrame) reads through Load_base_1 and ForceHled.
''' </summary>
Partial Public Class clsForceFile
    ''' <summary>The node-load cases; clsFrame.Frame_calc points it at clsNodeForceFile.NodeForceHled.</summary>
    Public Shared NodeForceHled As New List(Of NodeForceListGen)

    Private m_Modifierad As Boolean
    Private m_Antal As Integer = -1

    Public Sub Init()
        List.Clear()
        m_Modifierad = True
    End Sub
    Public Sub Add(ByVal row As clsForce)
        List.Add(row)
        m_Modifierad = True
    End Sub
    Public Sub Delete(ByVal row As Integer)
        If row >= 0 And row < List.Count Then
            List.RemoveAt(row)
            m_Modifierad = True
        End If
    End Sub
    Public Sub RemoveStang(ByVal row As Integer, ByVal iStang As Integer)
        If row >= 0 And row < List.Count Then List(row).RemoveStang(iStang)
    End Sub

    ''' <summary>
    ''' Row is zero-based; a SAVE past the end appends. Nr is the load type, Typ the force type,
    ''' Riktn the direction, PV and PH the values at the start and end, A the start and C the
    ''' loaded length (0 = the whole bar), Stanger the zero-based bars.
    ''' </summary>
    Public Function DataAccess(ByRef Row As Integer, ByRef Nr As Integer, ByRef Typ As clsForce_bas.enumForceType,
                               ByRef Riktn As clsForce_bas.enumRiktn, ByRef Placering As String, ByRef PV As Single,
                               ByRef PH As Single, ByRef A As Single, ByRef C As Single, ByRef id As Integer,
                               ByRef Stanger As List(Of Integer), ByRef szComnd As String) As Boolean
        If szComnd = "SAVE" Then
            Dim force As New clsForce
            With force
                .LoadType.Typ = Nr
                .Typ = Typ
                .Riktn.Index = Riktn
                .Placering.Value = Placering
                .Vanster.num = PV
                .Hoger.num = PH
                .Start.num = A
                .Utbredning.num = C
                .id = id
                .StangList.AddRange(Stanger)
            End With
            If Row >= 0 And Row < List.Count Then
                List(Row) = force
            Else
                List.Add(force)
            End If
            m_Modifierad = True
            Return True
        ElseIf szComnd = "LOAD" Then
            If Row < 0 Or Row >= List.Count Then Return False
            With List(Row)
                Nr = .LoadType.Typ
                Typ = .Typ
                Riktn = .Riktn.Index
                Placering = .Placering.Value
                PV = .Vanster.num
                PH = .Hoger.num
                A = .Start.num
                C = .Utbredning.num
                id = .id
                Stanger = New List(Of Integer)(.StangList)
            End With
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' One-based form for the analysis: Nr is the load type + 1, LSTTYP the force type + 1 (1
    ''' point force, 2 point moment, 3 uniform over the bar, 4 partial), LSTRIK the direction letter.
    ''' A uniform load has the same value at both ends.
    ''' </summary>
    Public Function Load_base_1(ByRef Row_base_1 As Integer, ByRef Nr As Integer, ByRef LSTTYP As Integer, ByRef LSTRIK As String,
                                ByRef PV As Single, ByRef PH As Single, ByRef A As Single, ByRef C As Single) As Boolean
        If Row_base_1 < 1 Or Row_base_1 > List.Count Then Return False
        With List(Row_base_1 - 1)
            Nr = .LoadType.Typ_base_1
            LSTTYP = .Typ_base_1
            LSTRIK = .Riktning
            PV = .Vanster.num
            PH = If(.Typ = clsForce_bas.enumForceType.Trapets, .Hoger.num, .Vanster.num)
            A = .Start.num
            C = .Utbredning.num
        End With
        Return True
    End Function

    ''' <summary>
    ''' Gives every load row and bar a load case, counting on from NHLED. A bound load type has one
    ''' case for all its loads (the first one met, or the node-load case of that type); a free load
    ''' type gets a case per load and bar, so each can be left out of a combination.
    ''' </summary>
    Public Sub GenForceHled(ByRef NHLED As Integer)
        Dim item As ForceListGen
        Dim Hled As Integer
        Dim row As Integer = 0

        ForceHled.Clear()
        For Each force As clsForce In List
            row += 1
            Dim typ As Integer = force.LoadType.Typ_base_1
            Dim fri As Boolean = clsLoadType_Base.FRI_base_1(typ)
            Hled = -1
            If Not fri Then
                Hled = GetStangLastHled(typ)
                If Hled = -1 Then
                    For Each nf As NodeForceListGen In NodeForceHled
                        If nf.LoadType_base_1 = typ Then
                            Hled = nf.Hled
                            Exit For
                        End If
                    Next
                End If
            End If
            For Each iStang As Integer In force.StangList
                If fri Or Hled = -1 Then
                    NHLED += 1
                    Hled = NHLED
                End If
                item.RowNo_base_1 = row
                item.LoadType_base_1 = typ
                item.Stang_base_1 = iStang + 1
                item.Knut_base_1 = 0
                item.Hled_base_1 = Hled
                ForceHled.Add(item)
            Next
        Next
    End Sub

    ''' <summary>The first bar-load case of the one-based load type, or -1.</summary>
    Public Function GetStangLastHled(ByVal Nr As Integer) As Integer
        For Each item As ForceListGen In ForceHled
            If item.LoadType_base_1 = Nr Then Return item.Hled_base_1
        Next
        Return -1
    End Function

    ''' <summary>Appends each load type not already in the list.</summary>
    Public Sub LoadTypes(ByVal LoadTypeList As List(Of Integer))
        For Each item As clsForce In List
            If Not LoadTypeList.Contains(item.LoadType.Typ) Then LoadTypeList.Add(item.LoadType.Typ)
        Next
    End Sub

    Public Sub Report()
        Dim szHead() As String = {"Stångkrafter..................................................@",
            "Punktkraft (kN)..1 Punktmoment (kNm)..2 Jämnt utbredd (kN/m)..3 Trapets (kN/m)..4",
            "Last Kraft....   Ordinata..........   Start  Utbr.  Stänger",
            " nr   typ rikt   vänster     höger       m      m          "}
        cyraDex.Doc.BeginTable(5)
        For Each force As clsForce In List
            If cyraDex.Doc.PrintHeading(1) Then
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(szHead(0))
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(szHead(1))
                cyraDex.Doc.AddText(szHead(2))
                cyraDex.Doc.AddText(szHead(3))
            End If
            cyraDex.Doc.AddWrite({"I3", "I5", "4X", "A", "F11.2", "F10.2", "F8.2", "F7.2", "2X", "A"},
                {force.LoadType.Typ_base_1, force.Typ_base_1, force.Riktning, force.Vanster.num, force.Hoger.num,
                 force.Start.num, force.Utbredning.num, StangText(force)})
        Next
        cyraDex.Doc.EndTable()
    End Sub
    ''' <summary>The bars one-based and joined with ";", e.g. "1;3".</summary>
    Friend Shared Function StangText(ByVal force As clsForce) As String
        Return String.Join(";", force.StangList.ConvertAll(Function(i) (i + 1).ToString))
    End Function

    Public Sub SetIndataParam()
        Dim n As Integer = 0
        With cyraDex.InputParam
            .SetIndataParamInteger(enumInPar.eLast_Stang_Kraft_Antal, List.Count, 0, 0)
            For Each force As clsForce In List
                .SetIndataParamInteger(enumInPar.eLast_Stang_Kraft_rad_Lastnr, force.LoadType.Typ, n, 0)
                .SetIndataParamInteger(enumInPar.eLast_Stang_Kraft_rad_Typ, force.Typ, n, 0)
                .SetIndataParamText(enumInPar.eLast_Stang_Kraft_rad_Riktn, force.Riktning, n, 0)
                .SetIndataParamSingle(enumInPar.eLast_Stang_Kraft_rad_Vanster, force.Vanster.num, n, 0)
                .SetIndataParamSingle(enumInPar.eLast_Stang_Kraft_rad_Hoger, force.Hoger.num, n, 0)
                .SetIndataParamSingle(enumInPar.eLast_Stang_Kraft_rad_Start, force.Start.num, n, 0)
                .SetIndataParamSingle(enumInPar.eLast_Stang_Kraft_rad_Utbredning, force.Utbredning.num, n, 0)
                .SetIndataParamText(enumInPar.eLast_Stang_Kraft_rad_Stanger, StangText(force), n, 0)
                n += 1
            Next
        End With
        m_Antal = List.Count
    End Sub
    Public Sub GetIndataParam()
        List.Clear()
        With cyraDex.InputParam
            For n As Integer = 0 To .GetIndataParamInteger(enumInPar.eLast_Stang_Kraft_Antal, 0, 0) - 1
                Dim force As New clsForce
                force.LoadType.Typ = .GetIndataParamInteger(enumInPar.eLast_Stang_Kraft_rad_Lastnr, n, 0)
                force.Typ = .GetIndataParamInteger(enumInPar.eLast_Stang_Kraft_rad_Typ, n, 0)
                force.Riktning = .GetIndataParamText(enumInPar.eLast_Stang_Kraft_rad_Riktn, n, 0)
                force.Vanster.num = .GetIndataParamSingle(enumInPar.eLast_Stang_Kraft_rad_Vanster, n, 0)
                force.Hoger.num = .GetIndataParamSingle(enumInPar.eLast_Stang_Kraft_rad_Hoger, n, 0)
                force.Start.num = .GetIndataParamSingle(enumInPar.eLast_Stang_Kraft_rad_Start, n, 0)
                force.Utbredning.num = .GetIndataParamSingle(enumInPar.eLast_Stang_Kraft_rad_Utbredning, n, 0)
                For Each sz As String In Split(.GetIndataParamText(enumInPar.eLast_Stang_Kraft_rad_Stanger, n, 0), ";")
                    If IsNumeric(sz) Then force.AddStang(CInt(sz) - 1)
                Next
                force.Modifierad()
                List.Add(force)
            Next
        End With
        m_Antal = List.Count
        m_Modifierad = False
    End Sub

    ''' <summary>
    ''' Read-and-reset: True when a load was added, removed or changed since the last read. Every
    ''' load's flag is read (and reset).
    ''' </summary>
    Public ReadOnly Property Modifierad() As Boolean
        Get
            For Each force As clsForce In List
                m_Modifierad = force.Modifierad Or m_Modifierad
            Next
            If m_Antal <> List.Count Then m_Modifierad = True
            m_Antal = List.Count
            Modifierad = m_Modifierad
            m_Modifierad = False
        End Get
    End Property
    Public Function Modifierad_SetIndataParam() As Boolean
        If Modifierad Then
            SetIndataParam()
            Return True
        End If
        Return False
    End Function
End Class
