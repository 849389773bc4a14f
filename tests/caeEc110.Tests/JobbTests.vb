Imports Xunit

Public Class JobbTests

    Private Shared Function Klicka(ByVal dlg As System.Windows.Forms.Form, ByVal sHandler As String) As System.Windows.Forms.Form
        dlg.GetType().GetMethod(sHandler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dlg, {dlg, EventArgs.Empty})
        Return dlg
    End Function

    Private Shared Function TempFil(ByVal sNamn As String) As String
        Dim sMapp As String = IO.Path.Combine(IO.Path.GetTempPath(), "caeEc110_test")
        IO.Directory.CreateDirectory(sMapp)
        Return IO.Path.Combine(sMapp, sNamn)
    End Function

    Private Shared Function Rader(ByVal sFil As String) As String()
        Return IO.File.ReadAllLines(sFil).Where(Function(r) r <> "").ToArray()
    End Function

    ''' <summary>Spara som and Öppna: spans, supports, section, loads, the user's combinations and the crane positions come back.</summary>
    <Fact>
    Public Sub SparaOchOppnaGerSammaBalk()
        Dim b As clsBeam = BalkTests.NyBalk(, {4, 5})
        clsNodeFile.List(2).UpplagIndex = Array.IndexOf(clsNode.UpplagTyper, enumNodeType.eFastinspänd)
        b.Section.h.num = 0.5
        BalkTests.Last(clsForce_bas.enumForceType.Punktkraft, 12, 6)
        clsLoadCombFile.list(0).desc = "Egen"
        b.EgnaKombinationer()
        b.Travers.xStop.num = 7
        b.CheckModifierad(False)
        Dim M() As Single = b.SnittKrafter.M.ToArray()
        Dim sFil As String = TempFil("balk.xml")
        cyraDex.InputParam.SetIndataFileName(sFil)
        Assert.True(cyraDex.SaveInputfile())

        b = BalkTests.NyBalk()
        cyraDex.GetInputDataStd(sFil)
        b.CheckModifierad(True)
        Assert.Equal(3, clsNodeFile.List.Count)
        Assert.Equal(enumNodeType.eFastinspänd, clsNodeFile.List(2).Typ)
        Assert.Equal(0.5!, b.Section.h.num)
        Assert.Equal(12.0!, clsForceFile_bas.List.Single().Vanster.num)
        Assert.Equal("Egen", clsLoadCombFile.list(0).desc)
        Assert.Equal(7.0!, b.Travers.xStop.num)
        Assert.Equal(M, b.SnittKrafter.M)
    End Sub

    ''' <summary>The user's combinations hold while the load cases stay; another load type generates its own.</summary>
    <Fact>
    Public Sub EgnaKombinationerHallerTillsLasttypenByts()
        Dim b As clsBeam = BalkTests.NyBalk()
        clsLoadCombFile.list(2).LoadFaktors(0).num = 2
        b.EgnaKombinationer()
        Assert.True(b.CheckModifierad(False))
        Assert.Equal(2.0!, b.Faktor(3, 0))
        b.Load.Roof.Snow.Sk.Index = 4
        b.CheckModifierad(False)
        Assert.Equal(2.0!, b.Faktor(3, 0))
        b.Load.BeamLoadTypes = enumBeamLoadTypes.Travers
        b.CheckModifierad(False)
        Assert.False(b.bEgnaKombinationer)
        ' A crane: 6.10a with psi0 = 1.0 first, the combination the crane files read.
        Assert.Equal(1.35!, b.Faktor(1, 0))
        Assert.Equal(1.5!, b.Faktor(1, 1))
    End Sub

    ''' <summary>Snöficka: the drift (µ2 - µ1)·Ce·sk·delning at the obstruction, over ls = max(2h, 5 m) to its right.</summary>
    <Fact>
    Public Sub SnofickaGerDrivaVidHindret()
        Dim b As clsBeam = BalkTests.NyBalk(enumBeamLoadTypes.SnowLocal, {8})
        b.Load.SnowLocal.Hojd.num = 1.5
        b.Load.SnowLocal.Start.num = 1
        b.CheckModifierad(False)
        Dim fl As clsBeam_bas.clsFaltLast = b.Lastfall(1).Laster.Single()
        ' sk 2.0: µ2 = 2·1.5/2 = 1.5.
        Assert.Equal((1.5! - 0.8!) * 2 * 1.2!, fl.q1, 4)
        Assert.Equal(6.0!, fl.b, 4)
        Assert.Equal(0, fl.q2, 4)
    End Sub

    ''' <summary>Travers > Upplagsreaktioner: one wheel load moved over a span, max Rz at the first position and min at the last, 1.5·P·(L - x)/L.</summary>
    <Fact>
    Public Sub TraversUpplagsreaktioner()
        Dim b As clsBeam = BalkTests.NyBalk(enumBeamLoadTypes.Travers, {5})
        BalkTests.Last(clsForce_bas.enumForceType.Punktkraft, 50, 2)
        b.Travers.xstart.num = 0.5 : b.Travers.xStop.num = 4.5
        cyraDex.Info.FilePath = TempFil("kran.xml")
        b.Travers.Reactions2csv()
        Dim r() As String = Rader(TempFil("kran_Rmax.csv"))
        Assert.Equal("Upplag;Placering;Rz [kN]", r(0))
        Dim f() As String = r(1).Split(";"c)
        Assert.Equal("P=50x=0,5", f(1))
        Assert.Equal(67.5, CDbl(f(2)), 1)
        Assert.Equal("1;P=50x=4,5;7,5", r(2))
        Assert.Equal(5, r.Length)
    End Sub

    ''' <summary>Travers > Upplagsreaktioner with a line load q from 2 to 4 m: only the wheel moves, the line load adds 1.5·2q·2/5 and stays put.</summary>
    <Fact>
    Public Sub TraversFlyttarBaraPunktlasterna()
        Dim b As clsBeam = BalkTests.NyBalk(enumBeamLoadTypes.Travers, {5})
        BalkTests.Last(clsForce_bas.enumForceType.Punktkraft, 50, 2)
        Dim q As clsForce = BalkTests.Last(clsForce_bas.enumForceType.Trapets, 10, 2, 1, 10, 2)
        b.Travers.xstart.num = 0.5 : b.Travers.xStop.num = 4.5
        cyraDex.Info.FilePath = TempFil("kran.xml")
        b.Travers.Reactions2csv()
        Dim r() As String = Rader(TempFil("kran_Rmax.csv"))
        Assert.Equal(67.5 + 1.5 * 10 * 2 * 2 / 5, CDbl(r(1).Split(";"c)(2)), 1)
        Assert.Equal(2.0!, q.Start.num)
    End Sub

    ''' <summary>Travers > Snittkrafter max/min: the moment at midspan peaks at 1.5·PL/4; x runs on over the next span.</summary>
    <Fact>
    Public Sub TraversSnittkrafterMaxMin()
        Dim b As clsBeam = BalkTests.NyBalk(enumBeamLoadTypes.Travers, {5, 5})
        BalkTests.Last(clsForce_bas.enumForceType.Punktkraft, 50, 2)
        b.Travers.xstart.num = 0.5 : b.Travers.xStop.num = 9.5
        cyraDex.Info.FilePath = TempFil("kran.xml")
        b.Travers.MmaxMminForces()
        Dim r() As String = Rader(TempFil("kran_MmaxMminForces.csv"))
        Assert.Equal("x;MEdmin;MEdmax;VEdmin;VEdmax", r(0))
        Assert.Equal(19, r.Length)
        Assert.Equal("10,00", r(18).Split(";"c)(0))
        ' A moving load over two spans gives at most 0.207PL at 0.43L; at 0.5L (row 5) just under PL/4.
        Dim M As Double = CDbl(r(5).Split(";"c)(2))
        Assert.InRange(M, 1.5 * 50 * 5 * 0.2, 1.5 * 50 * 5 / 4)
        Assert.True(CDbl(r(9).Split(";"c)(1)) < 0)
    End Sub

    ''' <summary>Travers > Snittkrafter and the arrow buttons: a file block per position; a step moves the wheels.</summary>
    <Fact>
    Public Sub TraversSnittkrafterOchFlytta()
        Dim b As clsBeam = BalkTests.NyBalk(enumBeamLoadTypes.Travers, {5})
        Dim p As clsForce = BalkTests.Last(clsForce_bas.enumForceType.Punktkraft, 50, 2)
        b.Travers.xstart.num = 1 : b.Travers.xStop.num = 3 : b.Travers.xStep.num = 1
        cyraDex.Info.FilePath = TempFil("kran.xml")
        b.Travers.SectionsForces2csv()
        Dim r() As String = Rader(TempFil("kran_Forces.csv"))
        ' Positions 1, 2 and 3 m.
        Assert.Equal(3 * 11, r.Length)
        Assert.Equal("x krd;Vd;Md;", r(1))
        p.Start.num = 1
        b.Travers.MoveTravers(1)
        Assert.Equal(2.0!, p.Start.num)
        b.Travers.MoveTravers(-1)
        Assert.Equal(2.0!, p.Start.num)
    End Sub

    ''' <summary>Dimensionera > Snittkrafter: "_Forces.csv" with the first load as header and nine rows per span.</summary>
    <Fact>
    Public Sub SnittkrafterTillFil()
        Dim b As clsBeam = BalkTests.NyBalk(enumBeamLoadTypes.Travers, {4, 4})
        BalkTests.Last(clsForce_bas.enumForceType.Punktkraft, 10, 2)
        cyraDex.Info.FilePath = TempFil("snitt.xml")
        Klicka(New dlgSnittkrafter_skv, "OKButton_Click")
        Dim r() As String = Rader(TempFil("snitt_Forces.csv"))
        Assert.Equal(2 + 18, r.Length)
        Assert.StartsWith("P=10x(1)=2", r(0))
        ' Span 1 at x = 2: Md of 1.5·10 with the continuity of span 2.
        Dim rad() As String = r(6).Split(";"c)
        Assert.Equal("2", rad(0))
        Assert.Equal(1.5 * 10 * 13 / 32 * 2, CDbl(rad(2)), 1)
    End Sub

    ''' <summary>Dimensionera > Betong: transfer.xml with nine nodes per chosen span and their envelopes.</summary>
    <Fact>
    Public Sub BetongTransferXml()
        Dim b As clsBeam = BalkTests.NyBalk(enumBeamLoadTypes.Travers, {4, 4})
        BalkTests.Last(clsForce_bas.enumForceType.Punktkraft, 10, 2)
        Dim tr As New clsTransferSectionForces()
        tr.TvrTyp = b.Section.Typ : tr.h = b.Section.h.num : tr.bw = b.Section.bw.num
        tr.StartWrite()
        For stang As Short = 0 To 1
            tr.Stang = stang
            tr.UpplagLeft = clsNodeFile.List(stang).Upplag
            tr.UpplagRight = clsNodeFile.List(stang + 1).Upplag
            tr.ServiceCrackWidthLkb = 2
            tr.MakeMmaxMminServiceCrackWidthSectionForces(1)
            tr.UltimateLkb = 0
            tr.MakeMmaxMminUltimateSectionForces(1)
            tr.UltimateLkb = 1
            tr.MakeMmaxMminUltimateSectionForces(0)
            tr.MakeVmaxVminUltimateSectionForces(1)
            tr.SectionForcesToXml()
        Next
        tr.CreateResultNodeLineXml()
        Dim sFil As String = TempFil("transfer.xml")
        tr.EndWrite(sFil)
        Dim xml As XDocument = XDocument.Load(sFil)
        Dim noder = xml.Descendants().Where(Function(x) x.Name.LocalName = "Node").ToList()
        Assert.Equal(18, noder.Count)
        Dim Varde = Function(n As XElement, sNamn As String) n.Descendants().First(Function(x) x.Name.LocalName = sNamn).Value
        Assert.Equal("Y", Varde(noder(0), "Support"))
        ' Under the load (node 5): Mmax 1.5·P·(13/32)·2 of the envelope of both ULS combinations.
        Assert.Equal(1.5 * 10 * 13 / 16, Double.Parse(Varde(noder(4), "M"), Globalization.CultureInfo.InvariantCulture), 1)
    End Sub

    ''' <summary>The mouse over a load: its tooltip; Kopiera till klippbordet: the support reactions as text.</summary>
    <Fact>
    Public Sub MusOchUpplagsreaktioner()
        Dim b As clsBeam = BalkTests.NyBalk()
        BalkTests.Last(clsForce_bas.enumForceType.Punktkraft, 10, 2, 0)
        Dim objs As New List(Of clsDrawObject)
        b.Graphics.Diagram = enumGraphics.eBeam
        b.Graphics.Create(800, 500, objs)
        Dim o As clsDrawObject = objs.Single(Function(d) d.bLast)
        Dim bKlickad As Boolean
        Dim bHittad As Boolean = False
        For x As Integer = 0 To 800 Step 2
            For z As Integer = 0 To 500 Step 2
                If o.Klickad(x - o.lxstart, z - o.lzstart) Then
                    Assert.StartsWith("Last 1.", b.MouseMove(x, z, objs, bKlickad))
                    bHittad = True : Exit For
                End If
            Next
            If bHittad Then Exit For
        Next
        Assert.True(bHittad And bKlickad)
        ' Ta bort in dlgKraft after the right click: the load leaves the list and the drawing.
        b.Load.ForceList.Delete(o.Id)
        Assert.True(b.CheckModifierad(False))
        b.Graphics.Create(800, 500, objs)
        Assert.False(objs.Any(Function(d) d.bLast))
        Assert.True(b.bUpplagsReaktioner)
        Dim r() As String = b.UpplagsReaktioner.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(1 + 2 * clsLoadCombFile.list.Count, r.Length)
    End Sub

    ''' <summary>Rapport: the statics text with the program's loads, and the printed pages 2 and 3 (diagrams).</summary>
    <Fact>
    Public Sub RapportMedLasterOchDiagram()
        Dim b As clsBeam = BalkTests.NyBalk()
        BalkTests.Last(clsForce_bas.enumForceType.Punktkraft, 10, 2, 0)
        cyraDex.Doc.Dispose()
        b.Calculate.ReportType = enumReportType.eRapport
        b.Report()
        Dim sb As New Text.StringBuilder
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            For Each r In cyraDex.Doc.Sida(i)
                sb.AppendLine(r.Text)
            Next
        Next
        Dim s As String = sb.ToString()
        Assert.Contains("Kontinuerlig balk, statik", s)
        Assert.Contains("P=10,00 kN x=2,00 m", s)
        Assert.Contains("Upplagsreaktioner", s)
        Dim objs As New List(Of clsDrawObject)
        b.Graphics.Diagram = enumGraphics.ePrinter
        For Each sida As Integer In {2, 3}
            b.Graphics.pageNumber = sida
            b.Graphics.Create(800, 1100, objs)
            Assert.True(objs.Any(Function(o) o.text IsNot Nothing AndAlso o.text.StartsWith(If(sida = 2, "Moment- och", "Nedböjning"))))
        Next
    End Sub
End Class
