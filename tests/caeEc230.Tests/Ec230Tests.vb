Imports Xunit
Imports synolor
Imports System.Windows.Forms

' The program keeps its state in cyraDex and in shared members, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ec230Tests

    ' The program as Sub main starts it: the sample Test2 and a first calculation.
    Private Shared Function Start() As clsEc230
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        Return cyraDex.Construction
    End Function

    Private Shared Function Rapport(c As clsEc230) As String
        cyraDex.Doc.Dispose()
        c.report()
        Dim text As New Text.StringBuilder
        For p As Integer = 1 To cyraDex.Doc.AntalSidor
            For Each r In cyraDex.Doc.Sida(p)
                text.AppendLine(r.Text)
            Next
        Next
        Return text.ToString()
    End Function

    Private Shared Function Ritning(c As clsEc230, diagram As enumGraphics, Optional sida As Integer = 1) As List(Of clsDrawObject)
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = diagram
        c.Graphics.pageNumber = sida
        c.Graphics.Create(800, 600, objs)
        Return objs
    End Function

    <Fact>
    Public Sub StartDesignsTheSampleAndReportsIt()
        Dim c = Start()
        ' d = h - c - fi/2 of each layer: 300 - 26 - 8 (x) and 300 - 35 - 8 (y).
        Assert.Equal(0.266!, c.Asx.d, 3)
        Assert.Equal(0.257!, c.Asy.d, 3)
        Dim s = Rapport(c)
        Assert.Contains("Genomstansning enligt Ec2 kap 6.4", s)
        Assert.Contains("x-riktn            K500C-T       16,0", s)
        Assert.Contains("Innerpelare", s)
        ' Design: rho is iterated until vRdc reaches vEd = 0.8 / (4.49 * 0.262).
        Assert.Contains("vEd   0,682 MPa", s)
        Assert.Contains("vRdc   0,682 MPa", s)
        Assert.Contains("d  (m)= 0,262", s)
        Assert.Contains("u0 (m)=  1,20 u1 (m)=   4,49 β=   1,00", s)
        Assert.Contains("överkant delning.....        69 mm", s)
        Assert.DoesNotContain("Bärförmåga med skjuvarmering", s)
    End Sub

    <Fact>
    Public Sub NorwegianAnnexFromDlgBetongTakesItsOwnVRdmax()
        Dim c = Start()
        ' dlgBetong's "Norge", C25/30: vRd,max = min(0.4 ν fcd, 1.6 vRdc u1/(β u0)) =
        ' min(0.4 · 0.54 · 16.7, 4.08), where the recommended 0.5 ν fcd would give 4.50.
        clsEcNad.Nad = enumEcNad.eNorway
        Try
            c.Modifierad()
            Assert.Contains("vRd,max   3,600 MPa", Rapport(c))
        Finally
            clsEcNad.NadSweden = True
        End Try
    End Sub

    <Fact>
    Public Sub AnalysisWithWideSpacingNeedsStirrups()
        Dim c = Start()
        c.Punching.Analys.Value = True
        c.Punching.Delningx.num = 300
        c.Punching.Delningy.num = 300
        c.Modifierad()
        Dim s = Rapport(c)
        ' rho = 201 mm2 / 300 mm / d: vRdc falls to vmin = 0.035 k^1.5 fck^0.5, below vEd.
        Assert.Contains("ρx=0,00252", s)
        Assert.Contains("vRdc   0,449 MPa", s)
        Assert.Contains("Bärförmåga med skjuvarmering", s)
        ' Asw = (vEd - 0.75 vRdc)(rout,min - rload) u1 / (1.5 fywd,ef), fywd,ef = 250 + 250 d,
        ' rload = √(bx·by/π) = 169 mm; 1710 / 78.5 legs.
        Assert.Contains("Asw    1710 mm²", s)
        Assert.Contains("      22 skär", s)
        ' Close spacing: no stirrups.
        c.Punching.Delningx.num = 60
        c.Punching.Delningy.num = 60
        c.Modifierad()
        Assert.DoesNotContain("Bärförmåga med skjuvarmering", Rapport(c))
    End Sub

    <Fact>
    Public Sub EdgeColumnRoundsTheStirrupLegsUpAndDividesTheU0CapacityByBeta()
        Dim c = Start()
        c.Punching.Analys.Value = True
        c.Punching.Delningx.num = 300
        c.Punching.Delningy.num = 300
        c.Punching.Pelare.Plassering.Value = "K"
        c.Punching.VEd.num = 400
        c.Punching.MEdx.num = 30
        c.Modifierad()
        Dim s = Rapport(c)
        ' 728 mm² over 78.5 mm² legs is 9.27: ten legs.
        Assert.Contains("Asw     728 mm²", s)
        Assert.Contains("      10 skär", s)
        ' vRd,max u0 d / beta = 2.031 * 0.90 * 0.262 / 1.13, as vEd,max = beta VEd / (u0 d).
        Assert.Contains("β=   1,13", s)
        Assert.Contains("VRdc,max     422 kN", s)
    End Sub

    <Fact>
    Public Sub PerimetersAndBetaByPlacement()
        Dim p As New clsConcreteULSPunching
        Dim u0, u1, beta As Single
        Dim d As Single = 0.25!
        ' Inner circular D 0.4: u0 = pi D, u1 = 2 pi (2d + D/2), beta 1 + 0.6 pi e / (D + 4d).
        p.Param_gen("C", "I", "X", 0.4!, 0.4!, 0, 0, 0.1!, 0, d, u0, u1, beta)
        Assert.Equal(1.2566!, u0, 3)
        Assert.Equal(4.398!, u1, 3)
        Assert.Equal(1.1346!, beta, 3)
        ' Corner: u1 = bx + by + pi d, u0 = min(3d, bx + by).
        p.Param_gen("R", "H", "X", 0.3!, 0.4!, 0, 0, 0, 0, d, u0, u1, beta)
        Assert.Equal(1.4854!, u1, 3)
        Assert.Equal(0.7!, u0, 3)
        ' A circular edge column uses its diameter bx at either edge (by is hidden in the dialog).
        Dim betaX As Single
        p.Param_gen("C", "K", "X", 0.4!, 0.9!, 0, 0, 0, 0.1!, d, u0, u1, beta)
        betaX = beta
        p.Param_gen("C", "K", "Y", 0.4!, 0.2!, 0, 0, 0.1!, 0, d, u0, u1, beta)
        Assert.Equal(betaX, beta)
        Assert.True(beta > 1)
    End Sub

    <Fact>
    Public Sub LoadAndPerimeterReductionsAndVRdc()
        Dim p As New clsConcreteULSPunching
        Dim raax As Single = 0.01!, raay As Single = 0.01!
        Dim d, raa, u0, u1, beta, asw, uout, vEd, vRdc, vEdmax, vRdmax As Single
        ' VEd 0.8 MN less q bx by = 0.1 * 0.09; u1 4.4674 less du 0.5.
        p.Analys_Gen(25, 16.67!, 435, 90, 0.8!, 0, 0, 0.1!, "R", "I", "X", 0.3!, 0.3!, 0, 0, 0.5!, 0.26!, 0.26!,
                     raax, raay, d, raa, u0, u1, beta, asw, uout, vEd, vRdc, vEdmax, vRdmax)
        Assert.Equal(3.9674!, u1, 3)
        Assert.Equal(0.791! / (3.9674! * 0.26!), vEd, 3)
        Assert.Equal(0.791! / (1.2! * 0.26!), vEdmax, 3)
        ' vRdc = 0.12 k (100 rho fck)^(1/3), k = 1 + sqrt(0.2 / d); vmin where rho is small.
        Assert.Equal(0.6587!, vRdc, 3)
        Assert.Equal(0.035! * CSng(1.877 ^ 1.5) * 5, p.vRdc_gen(0.0001!, 25, 0, 0.26!), 2)
        ' vEd > vRdc: stirrups over rout,min - rload.
        Assert.True(asw > 0)
        Assert.Equal(Math.Max(p.rout - 0.39!, p.rload + 0.39!), p.rout_min, 4)
    End Sub

    <Fact>
    Public Sub DrawingByPlacementAndOnThePrintedPage()
        Dim c = Start()
        ' Slab, control circle, column, x axis, "X", y axis, "Y".
        Assert.Equal(7, Ritning(c, enumGraphics.ePaintMain).Count)
        c.Punching.Pelare.Plassering.Value = "H"
        c.Punching.Pelare.Typ.Value = "C"
        c.Modifierad()
        Assert.Equal(7, Ritning(c, enumGraphics.ePaintMain).Count)
        Assert.Equal(7, Ritning(c, enumGraphics.ePrinter, 1).Count)
        Assert.Empty(Ritning(c, enumGraphics.ePrinter, 2))
    End Sub

    ' A mouse click on a check box: it toggles and raises Click.
    Private Shared Sub Klick(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub DialogShowsInputsByPlacementAndStoresThem()
        Dim c = Start()
        Dim dlg As New dlgGenomstansning
        Dim synlig As New List(Of Boolean)
        AddHandler dlg.Shown, Sub()
                                  dlg.rbtnPlasseringK.PerformClick()
                                  dlg.rbtnKantX.PerformClick()
                                  Klick(dlg.chkAnalys)
                                  synlig.AddRange({dlg.edtKantAvstX.Visible, dlg.edtKantAvstY.Visible, dlg.edtDelningX.Visible, dlg.edtAntalJarnY.Visible, dlg.edtAntalJarnX.Visible})
                                  dlg.rbtnTypC.PerformClick()
                                  synlig.Add(dlg.edtBY.Visible)
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        Assert.Equal({False, True, True, True, False, False}, synlig.ToArray())
        Assert.Equal(enumDialogStatus.eNext, dlg.Status)
        Assert.Equal("K", cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Plassering))
        Assert.Equal("J", cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Analys))
        Assert.Equal("C", c.Punching.Pelare.Typ.Value)
    End Sub

    <Fact>
    Public Sub GuideGoesBackAndForthThroughBothDialogs()
        Start()
        Dim visade As New List(Of String)
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Visible AndAlso f.Modal Then
                                           visade.Add(f.Name)
                                           ' dlgBetong: Nästa; dlgGenomstansning: Föregående the first time, then OK.
                                           If TypeOf f Is dlgBetong Then
                                               CType(f, dlgBetong).OKButton.PerformClick()
                                           ElseIf visade.Count = 2 Then
                                               CType(f, dlgGenomstansning).btnBacka.PerformClick()
                                           Else
                                               CType(f, dlgGenomstansning).OKButton.PerformClick()
                                           End If
                                           Exit For
                                       End If
                                   Next
                               End Sub
        Dim frm As New frmMain
        frm.Show()
        timer.Start()
        frm.buttonGuiden.PerformClick()
        timer.Dispose()
        frm.Close()
        Assert.Equal({"dlgBetong", "dlgGenomstansning", "dlgBetong", "dlgGenomstansning"}, visade.ToArray())
        Assert.False(cyraDex.frm.Guiden)
    End Sub

    <Fact>
    Public Sub SaveThenOpenRestoresInputAndResults()
        Dim path As String = IO.Path.GetTempFileName()
        Dim c = Start()
        With c.Punching
            .Pelare.Plassering.Value = "K"
            .Pelare.Kant.Value = "Y"
            .KantAvstX.num = 0.2!
            .VEd.num = 450
            .MEdx.num = 30
        End With
        c.BetongMaterial.CmUk.num = 0.03!
        c.Modifierad()
        Dim s = Rapport(c)
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        c = Start()
        cyraDex.GetInputDataStd(path)
        c.Modifierad()
        IO.File.Delete(path)
        Assert.Equal({"K", "Y"}, {c.Punching.Pelare.Plassering.Value, c.Punching.Pelare.Kant.Value})
        Assert.Equal({0.2!, 450, 30, 0.03!}, {c.Punching.KantAvstX.num, c.Punching.VEd.num, c.Punching.MEdx.num, c.BetongMaterial.CmUk.num})
        Assert.Equal(s, Rapport(c))
        Assert.Contains("Kantpelare placerad vid y-kanten med kantavståndet ..   200 mm", s)
    End Sub

    <Fact>
    Public Sub AboutTextHasTenRows()
        Dim app As New clscaeApp
        Dim rad As String = Nothing, rubrik As Boolean
        Dim n As Integer = 0
        Do While app.GetAboutText(n, rad, rubrik)
            n += 1
        Loop
        Assert.Equal(10, n)
    End Sub
End Class
