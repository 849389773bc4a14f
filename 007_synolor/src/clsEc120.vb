''' <summary>
''' The frame program's model: the nodes (knutFile), bars (StangFile), sections (Sections) and
''' loads (Load) of a plane frame, its analysis by the displacement method (clsFrame) and what the
''' main window and the diagrams ask of it: the drawing's scale and window, the selection and the
''' editing of nodes and bars in the drawing.
''' </summary>
Public Class clsEc120
    Public knutFile As New clsKnutFile
    Public StangFile As New clsStangFile
    Public Load As New clsLoad
    Public Sections As New clsSectionTypeSectionList
    Public Frame As New clsFrame
    Public TrnKrd As New clsTrnKrd
    Public Graphics As New clsGraphics
    Public SnittKrafter As New clsSnittKrafter

    ''' <summary>Selected bars and nodes (zero-based), and the nodes picked for a new bar.</summary>
    Public SelectedElements As New List(Of Integer)
    Public SelectedNodes As New List(Of Integer)
    Public SelectedDrawNodes As New List(Of Integer)

    ''' <summary>The drawing area (m) when the window is not automatic, and the grid.</summary>
    Public dxwindow As New clsFlyttal(1, 999.9, "##0.0", 20)
    Public dzwindow As New clsFlyttal(1, 999.9, "##0.0", 10)
    Public isGrid As New clsCheckJN(True)
    Public isAutoWindow As New clsCheckJN(True)
    ''' <summary>Paper units per m and the paper place of x = 0, z = 0 of the last drawing.</summary>
    Public Scale As Single = 1
    Public Xzero As Single
    Public Zzero As Single

    Public IndataModifierad As Boolean
    Public CalcOk As Boolean
    Private m_eStatusCode As enumFrameStatusCode = enumFrameStatusCode.Ok

    ''' <summary>The origin (m) of the diagrams of the whole frame, set by GetSkalaDiagram.</summary>
    Private m_xmin, m_zmin As Single

    ''' <summary>A new frame: no nodes or bars, one section given by its dimensions.</summary>
    Public Sub Initiera()
        knutFile.Initialize()
        StangFile.Initialize()
        Sections.Items.Clear()
        Sections.Add(New clsSectionTypeSection(enumSectionType.ematt))
        CheckModifierad(True)
        IndataModifierad = False
    End Sub

#Region "Indata och beräkning"
    ''' <summary>
    ''' Writes what has changed to the input parameters, and calculates when anything has or bCalc
    ''' is set. Returns whether the input changed.
    ''' </summary>
    Public Function CheckModifierad(Optional ByVal bCalc As Boolean = False) As Boolean
        Dim bLoadType As Boolean = Load.LoadType.Modifierad
        If bLoadType Then Load.LoadType.SetIndataParam()
        CheckModifierad = knutFile.Modifierad_SetIndataParam() Or StangFile.Modifierad_SetIndataParam() Or
            Sections.Modifierad_SetIndataParam() Or Load.Modifierad_SetIndataParam() Or bLoadType
        ' A drawing area given in the boxes ends the automatic window.
        If dxwindow.Modifierad Or dzwindow.Modifierad Then isAutoWindow.Value = False
        If CheckModifierad Then IndataModifierad = True
        If CheckModifierad Or bCalc Then Berakna()
    End Function

    ''' <summary>Runs the frame analysis; CalcOk tells whether it went through.</summary>
    Private Sub Berakna()
        clsMaterial.Clear()
        Sections.Update()
        Frame.Clear_Stdat_list()
        clsFrame.Clear_KnutLast_list()
        Try
            CalcOk = Frame.Frame_calc(m_eStatusCode)
        Catch ex As Exception
            CalcOk = False
            m_eStatusCode = enumFrameStatusCode.ErrorInSolution
        End Try
        SnittKrafter.Update()
    End Sub

    ''' <summary>Tells why the last calculation failed.</summary>
    Public Sub DisplayErrorMsg()
        Dim sz As String
        Select Case m_eStatusCode
            Case enumFrameStatusCode.ErrorMaterialProperties
                sz = "Fel i tvärsnittsdata: ange stänger med tvärsnitt."
            Case enumFrameStatusCode.ErrorNodePoints
                sz = "Fel i knutpunkter: en stångs knutar sammanfaller."
            Case enumFrameStatusCode.Error2ManyElements
                sz = "För många stänger."
            Case enumFrameStatusCode.Error2ManyEquations
                sz = "För många ekvationer."
            Case enumFrameStatusCode.ErrorInSolution
                sz = "Ekvationssystemet gick inte att lösa: kontrollera upplag och tvärsnitt."
            Case Else
                sz = "Ingen beräkning."
        End Select
        If clsfrm.bWindowsform Then MsgBox(sz, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>Reads a new input file's values and calculates.</summary>
    Public Sub GetIndataParam()
        knutFile.GetIndataParam()
        StangFile.GetIndataParam()
        Sections.GetIndataParam()
        Load.GetIndataParam()
        SelectedElements.Clear()
        SelectedNodes.Clear()
        SelectedDrawNodes.Clear()
        Berakna()
        IndataModifierad = False
    End Sub

    Public Sub SetIndataParam()
        knutFile.SetIndataParam()
        StangFile.SetIndataParam()
        Sections.SetIndataParam()
        Load.SetIndataParam()
    End Sub

    ''' <summary>The report: input, load types, loads and combinations, then the results.</summary>
    Public Sub Report()
        If Not CalcOk Then Exit Sub
        Dim NLKB As Integer = clsLoadCombFile.list.Count
        Frame.RAMOUT(clsFrame.NoOfNodes, NLKB)
        Frame.RAMRES(clsFrame.NoOfElement, clsFrame.NoOfNodes, clsFrame.NoOfSupport, NLKB, True, True, True, True)
    End Sub

    ''' <summary>The loads of the frame from the roof and floor input (dlgBjalklag, dlgTakLaster).</summary>
    Public Sub GenLastTakstol()
        Load.FrameLoad()
    End Sub
#End Region

#Region "Knutar och stänger"
    ''' <summary>
    ''' Renumbers the nodes so that the greatest node difference of a bar, the band width of the
    ''' equations, gets smaller (Cuthill-McKee: breadth first from a node with the fewest bars,
    ''' the neighbours with the fewest bars first). The order is kept when it is not better.
    ''' </summary>
    Public Sub MinBandBredd()
        Dim n As Integer = clsKnutFile.List.Count
        If n < 2 Then Exit Sub
        Dim granne(n - 1) As List(Of Integer)
        For i As Integer = 0 To n - 1
            granne(i) = New List(Of Integer)
        Next
        For Each stang As clsStang In clsStangFile.Lista
            Dim j As Integer = stang.KnutJ.num - 1, k As Integer = stang.KnutK.num - 1
            If j < 0 Or k < 0 Or j >= n Or k >= n Or j = k Then Continue For
            If Not granne(j).Contains(k) Then granne(j).Add(k)
            If Not granne(k).Contains(j) Then granne(k).Add(j)
        Next
        Dim ordning As New List(Of Integer)
        Dim besokt(n - 1) As Boolean
        Do While ordning.Count < n
            Dim start As Integer = -1
            For i As Integer = 0 To n - 1
                If Not besokt(i) AndAlso (start = -1 OrElse granne(i).Count < granne(start).Count) Then start = i
            Next
            Dim ko As New Queue(Of Integer)
            ko.Enqueue(start)
            besokt(start) = True
            Do While ko.Count > 0
                Dim i As Integer = ko.Dequeue()
                ordning.Add(i)
                Dim g As List(Of Integer) = granne(i).FindAll(Function(x) Not besokt(x))
                g.Sort(Function(a, b) granne(a).Count.CompareTo(granne(b).Count))
                For Each x As Integer In g
                    besokt(x) = True
                    ko.Enqueue(x)
                Next
            Loop
        Loop
        Dim nytt(n - 1) As Integer
        For i As Integer = 0 To n - 1
            nytt(ordning(i)) = i
        Next
        Dim gammal As Integer = 0, ny As Integer = 0
        For Each stang As clsStang In clsStangFile.Lista
            Dim j As Integer = stang.KnutJ.num - 1, k As Integer = stang.KnutK.num - 1
            If j < 0 Or k < 0 Or j >= n Or k >= n Then Continue For
            gammal = Math.Max(gammal, Math.Abs(k - j))
            ny = Math.Max(ny, Math.Abs(nytt(k) - nytt(j)))
        Next
        If ny >= gammal Then Exit Sub
        Numrera(nytt)
    End Sub

    ''' <summary>Gives node i (zero-based) the number nytt(i); bars and node loads follow.</summary>
    Private Sub Numrera(ByVal nytt() As Integer)
        Dim lista As New List(Of clsKnut)(clsKnutFile.List)
        For Each stang As clsStang In clsStangFile.Lista
            If stang.KnutJ.num >= 1 And stang.KnutJ.num <= nytt.Length Then stang.KnutJ.num = nytt(stang.KnutJ.num - 1) + 1
            If stang.KnutK.num >= 1 And stang.KnutK.num <= nytt.Length Then stang.KnutK.num = nytt(stang.KnutK.num - 1) + 1
        Next
        For Each nf As clsNodeForce In clsNodeForceFile.List
            If nf.Knut.num >= 0 And nf.Knut.num < nytt.Length Then nf.Knut.num = nytt(nf.Knut.num)
        Next
        For i As Integer = 0 To lista.Count - 1
            clsKnutFile.List(nytt(i)) = lista(i)
        Next
        knutFile.UpdateSetIndataParam()
        SelectedNodes.Clear()
        SelectedDrawNodes.Clear()
    End Sub

    ''' <summary>
    ''' Removes the nodes (zero-based) with the bars and node loads on them; the later nodes move
    ''' down and the bars and loads follow.
    ''' </summary>
    Public Sub RemoveNodes(ByVal Nodes As List(Of Integer))
        Dim lista As New List(Of Integer)(Nodes)
        lista.Sort()
        lista.Reverse()
        For Each id As Integer In lista
            Dim knut As clsKnut = clsKnutFile.HittaKnut(id)
            If knut Is Nothing Then Continue For
            Dim stanger As New List(Of Integer)
            For Each stang As clsStang In clsStangFile.Lista
                If stang.KnutJ.num = id + 1 Or stang.KnutK.num = id + 1 Then stanger.Add(stang.ID)
            Next
            RemoveElement(stanger)
            For Each stang As clsStang In clsStangFile.Lista
                If stang.KnutJ.num > id + 1 Then stang.KnutJ.num -= 1
                If stang.KnutK.num > id + 1 Then stang.KnutK.num -= 1
            Next
            For r As Integer = clsNodeForceFile.List.Count - 1 To 0 Step -1
                If clsNodeForceFile.List(r).Knut.num = id Then
                    Load.NodeForceList.Delete(r)
                ElseIf clsNodeForceFile.List(r).Knut.num > id Then
                    clsNodeForceFile.List(r).Knut.num -= 1
                End If
            Next
            knutFile.Delete(knut)
        Next
        knutFile.UpdateSetIndataParam()
    End Sub

    ''' <summary>
    ''' Removes the bars (zero-based); loads left without bars go too, and the later bars move down.
    ''' </summary>
    Public Sub RemoveElement(ByVal Elements As List(Of Integer))
        Dim lista As New List(Of Integer)(Elements)
        lista.Sort()
        lista.Reverse()
        For Each id As Integer In lista
            Dim stang As clsStang = StangFile.GetStang(id)
            If stang Is Nothing Then Continue For
            StangFile.Delete(stang)
            For r As Integer = clsForceFile_bas.List.Count - 1 To 0 Step -1
                Dim force As clsForce = clsForceFile_bas.List(r)
                force.RemoveStang(id)
                For i As Integer = 0 To force.StangList.Count - 1
                    If force.StangList(i) > id Then force.StangList(i) -= 1
                Next
                If force.StangList.Count = 0 Then Load.ForceList.Delete(r)
            Next
        Next
        StangFile.UpdateSetIndataParam()
    End Sub

    ''' <summary>The paper place of the middle of bar id (zero-based) in the last drawing.</summary>
    Public Sub GetStangxz(ByVal id As Integer, ByRef s As Single, ByRef z As Single)
        Dim stang As clsStang = StangFile.GetStang(id)
        If stang Is Nothing Then Exit Sub
        Dim j As clsKnut = clsKnutFile.GetKnut_base_1s(stang.KnutJ.num)
        Dim k As clsKnut = clsKnutFile.GetKnut_base_1s(stang.KnutK.num)
        If j Is Nothing Or k Is Nothing Then Exit Sub
        s = Xzero + (j.xKrd.num + k.xKrd.num) / 2 * Scale
        z = Zzero + (j.zKrd.num + k.zKrd.num) / 2 * Scale
    End Sub

    ''' <summary>The paper place of node id (zero-based) in the last drawing.</summary>
    Public Sub GetKnutxz(ByVal id As Integer, ByRef s As Single, ByRef z As Single)
        Dim knut As clsKnut = clsKnutFile.HittaKnut(id)
        If knut Is Nothing Then Exit Sub
        s = Xzero + knut.xKrd.num * Scale
        z = Zzero + knut.zKrd.num * Scale
    End Sub

    Public Function GetStangLengd(ByVal stang As clsStang) As Single
        Dim j As clsKnut = clsKnutFile.GetKnut_base_1s(stang.KnutJ.num)
        Dim k As clsKnut = clsKnutFile.GetKnut_base_1s(stang.KnutK.num)
        If j Is Nothing Or k Is Nothing Then Return 0
        Return CSng(Math.Sqrt((k.xKrd.num - j.xKrd.num) ^ 2 + (k.zKrd.num - j.zKrd.num) ^ 2))
    End Function

    ''' <summary>The tooltip of the object at x, y of the drawing: a bar, a load, a support or a node.</summary>
    Public Function MouseMove(ByVal x As Single, ByVal y As Single, ByVal drawObjects As List(Of clsDrawObject)) As String
        For i As Integer = drawObjects.Count - 1 To 0 Step -1
            Dim o As clsDrawObject = drawObjects(i)
            Dim xl As Integer = CInt(x - o.lxstart)
            Dim yl As Integer = CInt(y - o.lzstart)
            If o.bTransform Then o.TrnKrd.lTrnKrdGL(xl, yl)
            If Not o.Klickad(xl, yl) Then Continue For
            If o.bKnut Or o.bUpplag Then
                Dim knut As clsKnut = clsKnutFile.HittaKnut(o.Id)
                If knut Is Nothing Then Continue For
                Dim sz As String = "Knut " & knut.ID_base_1 & ": x = " & knut.xKrd.txt & " m, z = " & knut.zKrd.txt & " m"
                If knut.Upplag Then sz &= ", upplag " & knut.szUpplag
                Return sz
            ElseIf o.bLast Then
                If o.Id < 100 And o.Id < clsForceFile_bas.List.Count Then Return clsForceFile_bas.List(o.Id).Text
                If o.Id >= 100 And o.Id - 100 < clsNodeForceFile.List.Count Then Return clsNodeForceFile.List(o.Id - 100).Beskrivning()
            ElseIf o.bStangA Or o.bStangB Or o.bStangC Then
                Dim stang As clsStang = StangFile.GetStang(o.Id)
                If stang Is Nothing Then Continue For
                Return "Stång " & stang.ID_base_1 & ": knut " & stang.KnutJ.num & " - " & stang.KnutK.num & ", L = " &
                    GetStangLengd(stang).ToString("0.00") & " m, " & clsStangTyp.Instance.GetStangText(stang.eStangTypKey) & ", " & stang.Insp.text
            End If
        Next
        Return Nothing
    End Function
#End Region

#Region "Diagram"
    ''' <summary>Makes sure the frame is calculated before a bar's diagram is shown.</summary>
    Public Sub SkapaUnderlagDiagram()
        CheckModifierad(False)
        SnittKrafter.Update()
    End Sub

    ''' <summary>
    ''' The scale (paper units per m) and the paper place of the frame's least x and z that fit the
    ''' whole frame into six tenths of the window, centred.
    ''' </summary>
    Public Sub GetSkalaDiagram(ByVal xwindow As Integer, ByVal zwindow As Integer, ByRef xyscale As Single, ByRef xgeom As Single, ByRef zgeom As Single)
        Dim xmax, zmax As Single
        m_xmin = 0 : m_zmin = 0
        If clsKnutFile.List.Count > 0 Then
            m_xmin = Single.MaxValue : m_zmin = Single.MaxValue : xmax = Single.MinValue : zmax = Single.MinValue
            For Each knut As clsKnut In clsKnutFile.List
                m_xmin = Math.Min(m_xmin, knut.xKrd.num) : xmax = Math.Max(xmax, knut.xKrd.num)
                m_zmin = Math.Min(m_zmin, knut.zKrd.num) : zmax = Math.Max(zmax, knut.zKrd.num)
            Next
        End If
        Dim dx As Single = Math.Max(xmax - m_xmin, 1)
        Dim dz As Single = Math.Max(zmax - m_zmin, 1)
        xyscale = Math.Min(0.6! * xwindow / dx, 0.6! * zwindow / dz)
        xgeom = (xwindow - dx * xyscale) / 2
        zgeom = (zwindow - dz * xyscale) / 2
    End Sub

    ''' <summary>
    ''' Bar stang for the diagrams: its j node (xkrd, zkrd) from the frame's origin, its projections
    ''' c (x) and d (z) and its length, and TrnKrd turned along it. bEnStang: the bar alone, at the
    ''' origin and along x.
    ''' </summary>
    Public Sub Getxz(ByVal stang As clsStang, ByRef xkrd As Single, ByRef zkrd As Single, ByRef c As Single, ByRef d As Single,
                     ByRef lengd As Single, ByVal bEnStang As Boolean)
        Dim xj, zj, xk, zk As Single
        Dim UPLTYP As String = Nothing
        clsKnutFile.KNTFIL(stang.KnutJ.num, xj, zj, UPLTYP, "LOAD")
        clsKnutFile.KNTFIL(stang.KnutK.num, xk, zk, UPLTYP, "LOAD")
        c = xk - xj
        d = zk - zj
        lengd = CSng(Math.Sqrt(c * c + d * d))
        If bEnStang Then
            xkrd = 0
            zkrd = 0
            TrnKrd.TrnMat(1, 0)
        Else
            xkrd = xj - m_xmin
            zkrd = zj - m_zmin
            TrnKrd.TrnMat(c, d)
        End If
    End Sub
#End Region
End Class
