Imports System.ComponentModel
Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports synolor

''' <summary>
''' The jobs of caeEc225 through clsEc225 and its dialogs, joined as Sub main and frmMain join
''' them, then the rules of the calculation (ultimate utilisation, cracked section, crack width).
''' </summary>
Public Class Ec225Tests

#Region "Hjälp"
    ' Sub main without frmMain.
    Private Shared Function Starta() As clsEc225
        clsfrm.bWindowsform = False
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        Return cyraDex.Construction
    End Function

    ' frmMain.Modifierad
    Private Shared Sub Modifierad()
        ' Tests call this after every change of input and before reading Resultat, Jarn, the
        ' report or a drawing, as frmMain.Modifierad would after an edit.
        cyraDex.Construction.CheckModifierad(False)
    End Sub

    ' Shows dlg as frmMain does (ShowDlgModal) and, once its own Shown has filled it, runs act.
    Private Shared Sub Visa(dlg As Form, act As Action)
        ' ShowDlgModal blocks until the dialog closes, so act cannot simply follow it. Instead a
        ' Windows Forms timer, ticking on the dialog's message loop, runs act about 100 ms after
        ' Shown, once the dialog's own Shown handling has filled its controls.
        Dim t As New Timer With {.Interval = 100}
        ' Kept in a variable so the same delegate can be removed once the dialog has closed.
        Dim visad As EventHandler = Sub() t.Start()
        ' The timer stops before act runs, so act runs only once even if the dialog stays open
        ' past another interval.
        AddHandler t.Tick, Sub()
                               t.Stop()
                               act()
                           End Sub
        ' Attached before the dialog is shown, so its first Shown starts the timer. act must close
        ' the dialog, as every caller does with OK, or ShowDlgModal never returns.
        AddHandler dlg.Shown, visad
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        RemoveHandler dlg.Shown, visad
    End Sub

    Private Shared Sub Skriv(dlg As Form, c As Control, sText As String)
        c.Text = sText
        ' The private handler is found by the control's name plus "_Validating" and invoked by
        ' reflection, so the dialog's own validation takes the text as it would when the field
        ' loses focus. A Cancel set by the handler is never looked at.
        dlg.GetType().GetMethod(c.Name & "_Validating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dlg, {c, New CancelEventArgs})
    End Sub

    Private Shared Function Rader() As List(Of String)
        ' The document is emptied first, so only this report's rows are collected. Rows of pages 1
        ' to AntalSidor are then appended in page order.
        cyraDex.Doc.Dispose()
        cyraDex.Construction.Report()
        Dim lista As New List(Of String)
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            lista.AddRange(cyraDex.Doc.Sida(i).Select(Function(r) r.Text))
        Next
        Return lista
    End Function

    Private Shared Function Ritning(eDiagram As enumGraphics) As List(Of clsDrawObject)
        Dim objekt As New List(Of clsDrawObject)
        ' Diagram is set before Create, which draws the selected diagram into objekt on an 800 by
        ' 600 area.
        cyraDex.Construction.Graphics.Diagram = eDiagram
        cyraDex.Construction.Graphics.Create(800, 600, objekt, False)
        Return objekt
    End Function

    ' A beam 300 x 500, C30, bottom area As [mm²] in both states, and the forces of section 1
    ' (kN, kNm): ULS N, My, then SLS N, My.
    Private Shared Function Balk(fAs As Single, NUls As Single, MyUls As Single, NSls As Single, MySls As Single) As clsEc225
        ' Areas arrive in mm² and are stored in m², so 804 becomes 0.000804. Top areas and Mz are
        ' zero in both states, leaving bending about y only. Each input group is loaded from row
        ' 0, edited and saved back to row 0 before Modifierad recalculates.
        Dim c = Starta()
        c.Tvarsnitt.Typ = enumTvarSnittsTyper.eRektangulart
        c.Tvarsnitt.h.num = 0.5 : c.Tvarsnitt.bw.num = 0.3
        c.BetongMaterial.Betong.fck = 30
        c.Armering.Load(0)
        c.Armering.AsokBrott.num = 0 : c.Armering.AsukBrott.num = fAs / 1000000.0!
        c.Armering.AsokBruks.num = 0 : c.Armering.AsukBruks.num = fAs / 1000000.0!
        c.Armering.Save(0)
        c.Snittkrafter.Load(0)
        c.Snittkrafter.SNdBrott.num = NUls : c.Snittkrafter.SMdyBrott.num = MyUls : c.Snittkrafter.SMdzBrott.num = 0
        c.Snittkrafter.SNdBruks.num = NSls : c.Snittkrafter.SMdyBruks.num = MySls : c.Snittkrafter.SMdzBruks.num = 0
        c.Snittkrafter.Save(0)
        Modifierad()
        Return c
    End Function

    Private Shared Function Resultat(c As clsEc225, Optional lSnitt As Integer = 1) As Single()
        Dim utn, sc, ss, wk As Single
        ' The outputs come back as utilisation, concrete stress, steel stress and crack width, so
        ' callers use index 0 for utilisation, 2 for σs and 3 for wk.
        c.Resultat2ax(lSnitt, utn, sc, ss, wk)
        Return {utn, sc, ss, wk}
    End Function

    ' The bars of the current section (1-based points).
    Private Shared Function Jarn(c As clsEc225) As List(Of PointF)
        Dim ya(1000), za(1000) As Single, n As Short
        c.GetArmering(ya, za, n)
        ' GetArmering fills the arrays from index 1 to n, hence the range starting at 1. Each
        ' point holds y in X and z in Y, so the largest Y is the bottom layer.
        Return Enumerable.Range(1, n).Select(Function(i) New PointF(ya(i), za(i))).ToList()
    End Function
#End Region

#Region "Jobb"
    <Fact>
    Public Sub StartCalculatesAndDrawsTheDefaultSection()
        Dim c = Starta()
        Dim r = Resultat(c)
        ' Utilisation, steel stress and crack width must be positive and the concrete stress
        ' negative.
        Assert.True(r(0) > 0 And r(1) < 0 And r(2) > 0 And r(3) > 0)
        Dim bild = Ritning(enumGraphics.eSection)
        ' outline, opening, two dimension lines, 8 bars, two axes and their labels
        Assert.Equal(16, bild.Count)
        Assert.Equal(enumFarg.eWhite, bild(1).FillColour)
    End Sub

    <Fact>
    Public Sub SavedFileReopensWithTheSameInputs()
        Dim c = Starta()
        c.Tvarsnitt.Typ = enumTvarSnittsTyper.eT_tvarsnitt
        c.Tvarsnitt.h.num = 0.6 : c.Tvarsnitt.bfok.num = 1.2 : c.Tvarsnitt.tfok.num = 0.15 : c.Tvarsnitt.bw.num = 0.3
        c.Param.kt.num = 0.6
        c.BetongMaterial.ArmeringAvvikandeDiam.Value = True
        c.BetongMaterial.ArmeringOkLag2.diam.num = 0.012
        c.Snittkrafter.SNdBrott.num = -300 : c.Snittkrafter.SMdyBrott.num = 80 : c.Snittkrafter.SMdzBrott.num = 20
        c.Snittkrafter.SNdBruks.num = -200 : c.Snittkrafter.SMdyBruks.num = 60 : c.Snittkrafter.SMdzBruks.num = 10
        ' Save(1) writes the edited forces, including both moments, to row 1, and antal 2 makes
        ' that row section 2, whose results are kept in fore.
        c.Snittkrafter.Save(1) : c.Snittkrafter.antal = 2
        c.ArmeringsAreaYZ.ykrd.num = 0.1 : c.ArmeringsAreaYZ.zkrd.num = 0.2 : c.ArmeringsAreaYZ.diam.num = 0.02
        c.ArmeringsAreaYZ.Save(0) : c.ArmeringsAreaYZ.antal = 1 : c.ArmeringsAreaYZ.eof()
        c.AntalJarnPerLager.UkLager1.num = 3
        Modifierad()
        Dim fore = Resultat(c, 2)
        Dim sFil = IO.Path.Combine(IO.Path.GetTempPath(), "caeEc225_test.xml")
        cyraDex.InputParam.SetIndataFileName(sFil)
        cyraDex.SaveInputfile()

        ' Starta resets the app to its defaults, so every value asserted below must come from the
        ' file rather than from the edits above.
        c = Starta()
        cyraDex.GetInputDataStd(sFil)
        ' c is taken from cyraDex again after the read, so the assertions check the construction
        ' holding the loaded inputs.
        c = cyraDex.Construction
        Modifierad()
        Assert.Equal(enumTvarSnittsTyper.eT_tvarsnitt, c.Tvarsnitt.Typ)
        Assert.Equal({0.6!, 1.2!, 0.15!, 0.6!}, {c.Tvarsnitt.h.num, c.Tvarsnitt.bfok.num, c.Tvarsnitt.tfok.num, c.Param.kt.num})
        Assert.Equal({0.012!, 0.016!}, {c.BetongMaterial.ArmeringOkLag2.diam.num, c.BetongMaterial.ArmeringOk.diam.num})
        ' Armering.antal comes back as 2 though only the force rows were raised, so the area rows
        ' follow the number of force rows.
        Assert.Equal({2, 2, 1, 3}, {CInt(c.Snittkrafter.antal), CInt(c.Armering.antal), CInt(c.ArmeringsAreaYZ.antal), c.AntalJarnPerLager.UkLager1.num})
        c.Snittkrafter.Load(1)
        Assert.Equal({-300.0!, 80.0!, 20.0!}, {c.Snittkrafter.SNdBrott.num, c.Snittkrafter.SMdyBrott.num, c.Snittkrafter.SMdzBrott.num})
        Assert.Equal(fore, Resultat(c, 2))
    End Sub

    <Fact>
    Public Sub ConcreteClassGivesItsDesignValues()
        Dim c = Starta()
        Dim fore = Resultat(c)
        Dim dlg As New dlgBetong
        Visa(dlg, Sub()
                      dlg.cmbBtgKlass.SelectedItem = "C30"
                      dlg.OKButton.PerformClick()
                  End Sub)
        ' Anrop's result for frmMain's menu handler must contain "Modifierad". With no frmMain
        ' running, the test then makes that call itself.
        Assert.Contains("Modifierad", Anrop(GetType(frmMain), "mnuIndata_BetongArmering_Click"))
        Modifierad()
        ' C40 to C30: the stresses are those of the new class.
        Assert.NotEqual(fore, Resultat(c))
        With c.BetongMaterial.Betong
            Assert.Equal("C30/37", .Desc)
            ' With γc 1.5, fcd = 30 / 1.5 = 20 MPa. fctm = 0.3·30^(2/3) ≈ 2.9, fctk0.05 = 0.7·fctm
            ' ≈ 2.03, and Ecm = 22·(38/10)^0.3 ≈ 32.8 GPa.
            Assert.Equal({20.0, 2.9, 2.03, 32.8}, {Math.Round(.fcd, 1), Math.Round(.fctm, 1), Math.Round(.fctk005, 2), Math.Round(.Ecm / 1000, 1)})
            ' Index 0 switches to the non-standard values: fcd follows fcc (22 / 1.5 = 14.67), and
            ' Ecm is Eck in GPa, 30 giving 30000 MPa.
            .Index = 0
            .NonStd.fcc.num = 22 : .NonStd.Eck.num = 30
            Assert.Equal({14.67, 30000}, {Math.Round(.fcd, 2), Math.Round(.Ecm)})
        End With
    End Sub

    <Fact>
    Public Sub ExposureClassX0GivesTheToleranceCoverAndTheCrackWidthOfXC1()
        Dim c = Starta()
        Dim dlg As New dlgMiljo
        Visa(dlg, Sub()
                      dlg.cmbEponeringsklassOk.SelectedIndex = 0
                      ' The index is set first, then the text is validated through the combo's own
                      ' handler, which stores the class.
                      Skriv(dlg, dlg.cmbEponeringsklassOk, "X0")
                      dlg.OKButton.PerformClick()
                  End Sub)
        ' X0 asks no cover beyond the 10 mm tolerance; its crack width row is that of XC1 (L100).
        Assert.Equal(0.01!, c.BetongMaterial.CmOk.num)
        Assert.Equal({0.45!, 0.9!}, {c.OkMiljo.wk, c.OkMiljo.zeta})
    End Sub

    <Fact>
    Public Sub ForceGridSetsTheSections()
        Dim c = Starta()
        Dim fore = Resultat(c)
        Dim dlg As New dlgSnittkrafter
        Visa(dlg, Sub()
                      For i As Integer = 0 To 5
                          ' Cells 0 to 5 hold ULS N, My, Mz, then SLS N, My, Mz. Row 1 is the new
                          ' second section, and cell 4 of row 0 raises section 1's SLS My.
                          dlg.GridEdit.Rows(1).Cells(i).Value = {"-100", "50", "10", "-50", "30", "5"}(i)
                      Next
                      dlg.GridEdit.Rows(0).Cells(4).Value = "250"
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.Contains("Modifierad", Anrop(GetType(frmMain), "mnuIndata_Snittkrafter_Click"))
        Modifierad()
        ' Bruks My 100 -> 250 kNm (Mz 100): σs 366 -> 725 MPa.
        Assert.True(Resultat(c)(2) > 1.9 * fore(2))
        Assert.Equal(2, CInt(c.Snittkrafter.antal))
        ' The new area row gets row 0's areas; row 0 keeps its own.
        c.Armering.Load(1)
        Assert.Equal({2, 804}, {CInt(c.Armering.antal), CInt(c.Armering.AsukBrott.numbase)})
        Assert.True(c.FinnsSnittKrafter2ax(2, 2) And Resultat(c, 2)(0) > 0)
    End Sub

    <Fact>
    Public Sub GivenAefAndAsAreUsedForTheCrackWidth()
        Dim c = Balk(804, 0, 100, 0, 80)
        Dim wk = Resultat(c)(3)
        Dim dlg As New dlgParametrar, bSynlig As Boolean
        Visa(dlg, Sub()
                      ' Visibility is read while the dialog is still open, before OK closes it.
                      bSynlig = dlg.chkGeAefDef.Visible
                      dlg.chkGeAefDef.Checked = True
                      ' Setting Checked does not raise Click, so the private click handler is
                      ' invoked by reflection as a mouse click would.
                      dlg.GetType().GetMethod("chkGeAefDef_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dlg, {dlg.chkGeAefDef, EventArgs.Empty})
                      dlg.OKButton.PerformClick()
                  End Sub)
        Modifierad()
        Assert.True(bSynlig And c.DefAef.omGeDefAef.Value)
        ' Given As 982 mm² in Aef 14400 mm² (the defaults) instead of 804 mm² in 0.3 hc,ef.
        Assert.True(Resultat(c)(3) < wk And Resultat(c)(3) > 0)
    End Sub

    <Fact>
    Public Sub ArrangementLimitsTheBarsOfALayer()
        ' 1000 mm² of ø16 bars (201 mm² each) needs 5 bars. By default 4 sit in the bottom layer
        ' at zUk and 1 above it.
        Dim c = Balk(1000, 0, 150, 0, 100)
        Dim zUk = Jarn(c).Max(Function(p) p.Y)
        Assert.Equal(4, Jarn(c).Where(Function(p) p.Y = zUk).Count())
        Dim dlg As New dlgAntalJarnPerLager
        Visa(dlg, Sub()
                      Skriv(dlg, dlg.edtArmUkLager1, "2")
                      dlg.OKButton.PerformClick()
                  End Sub)
        Modifierad()
        ' Limiting the bottom layer to 2 moves the rest upward, 2 + 2 + 1, while the total stays
        ' at 5.
        Assert.Equal(2, Jarn(c).Where(Function(p) p.Y = zUk).Count())
        Assert.Equal(5, Jarn(c).Count)
    End Sub

    <Fact>
    Public Sub DeviatingDiameterIsUsedInTheSecondLayer()
        Dim c = Balk(1000, 0, 150, 0, 100)
        Dim fore = Resultat(c)
        Dim dlg As New dlgAvvikandeArmDim
        Visa(dlg, Sub()
                      dlg.chkArmeringAvvikandeDiam.Checked = True
                      dlg.GetType().GetMethod("chkArmeringAvvikandeDiam_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dlg, {dlg.chkArmeringAvvikandeDiam, EventArgs.Empty})
                      Skriv(dlg, dlg.edtDiamUklag2, "25")
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.Contains("Modifierad", Anrop(GetType(frmMain), "mnuIndata_AvvikandeArmeringsdiameter_Click"))
        Modifierad()
        ' 4 ø16 and 1 ø25 in place of 5 ø16: more steel, lower σs.
        Assert.True(Resultat(c)(2) < fore(2))
    End Sub

    <Fact>
    Public Sub RecalculationAndOkUseTheEditedArea()
        Dim c = Balk(804, 0, 100, 0, 80)
        Dim dlg As New dlgDimensionera, fore, efter As String
        Visa(dlg, Sub()
                      ' Cell 1 holds the area in mm² and cell 4 the utilisation. fore is read
                      ' before any edit.
                      fore = Convert.ToString(dlg.GridEdit.Rows(0).Cells(4).Value)
                      dlg.GridEdit.Rows(0).Cells(1).Value = "1600"
                      dlg.btnReCalc.PerformClick()
                      efter = Convert.ToString(dlg.GridEdit.Rows(0).Cells(4).Value)
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.True(CSng(efter) < CSng(fore) And CSng(efter) > 0)
        ' Checked before any Modifierad call, so the stored result is already the one from Räkna
        ' om with 1600 mm².
        Assert.Equal(CSng(efter), Resultat(c)(0), 2)
        ' OK without Räkna om: frmMain recalculates, so 804 mm² again gives the first utilisation.
        dlg = New dlgDimensionera
        Visa(dlg, Sub()
                      dlg.GridEdit.Rows(0).Cells(1).Value = "804"
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.Contains("Modifierad", Anrop(GetType(frmMain), "mnuDimensionera_Armeringsmangd_Click"))
        Modifierad()
        Assert.Equal(CSng(fore), Resultat(c)(0), 2)
    End Sub

    <Fact>
    Public Sub ReportListsInputSectionDataAndStresses()
        Dim c = Balk(804, 0, 100, 0, 80)
        Dim lista = Rader()
        Assert.Contains(lista, Function(r) r.StartsWith("Snittkrafter/armeringsmängd bruksstadie"))
        Assert.Contains(lista, Function(r) r.StartsWith("Rektangulärt tvärsnitt"))
        Dim i = lista.FindLastIndex(Function(r) r.StartsWith("Snitt  z  Vinkel  Sigma,cc"))
        ' The data row lies two rows below the last stress-table header and is split on spaces
        ' into numbers. tal(0) is the section number and tal(6) is σs, compared to whole MPa.
        Dim tal = lista(i + 2).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) CDbl(s)).ToArray()
        Assert.Equal(1, tal(0))
        Assert.Equal(Resultat(c)(2), tal(6), 0)
    End Sub

    <Fact>
    Public Sub DiagramFillsTheCompressionZone()
        Starta()
        Assert.Contains(Ritning(enumGraphics.eTvarsnittDiagram), Function(o) o.FillColour = enumFarg.eLGrey)
    End Sub
#End Region

#Region "Regler"
    <Fact>
    Public Sub UltimateUtilisationOfABeamMatchesTheStressBlock()
        ' 4 ø16 at d: x from 0.81 fcd b x = As fyd, MRd = As fyd (d - 0.416 x).
        Dim c = Balk(804, 0, 100, 0, 80)
        ' z is measured from mid-depth, so d = 0.25 + z of the lowest bar. F is 804 mm² (in m²)
        ' times fyd, in MN. x comes from 0.8095·fcd 20·b 0.3·x = F, and the utilisation is 0.1 MNm
        ' over F times the lever arm.
        Dim d = 0.25 + Jarn(c).Max(Function(p) p.Y)
        Dim F = 4 * Math.PI * 0.016 ^ 2 / 4 * c.AsBottom.fyd
        Dim x = F / (0.8095 * 20 * 0.3)
        Assert.Equal(0.1 / (F * (d - 0.416 * x)), Resultat(c)(0), 2)
        ' Tension only: the bars' capacity.
        c = Balk(804, 200, 0, 0, 80)
        ' Pure tension of 200 kN: 0.2 MN over the bars' capacity F.
        Assert.Equal(0.2 / F, Resultat(c)(0), 2)
    End Sub

    <Fact>
    Public Sub SpecialConcreteUsesItsOwnUltimateStrain()
        ' A heavily reinforced beam of special concrete: its ultimate strain decides the
        ' compression zone, so 2.0 per mille carries less than the default 3.5.
        Dim c = Balk(4000, 0, 300, 0, 80)
        With c.BetongMaterial.Betong
            .Index = 0
            .NonStd.fcc.num = 30 : .NonStd.fct.num = 2.0 : .NonStd.Eck.num = 33
        End With
        Modifierad()
        ' utn35 uses the default ultimate strain. With ecu set to 2.0 per mille, the same section
        ' must be more than 5 % more utilised.
        Dim utn35 = Resultat(c)(0)
        c.BetongMaterial.Betong.NonStd.ecu.num = 2.0
        Modifierad()
        Assert.True(Resultat(c)(0) > utn35 * 1.05)
    End Sub

    <Fact>
    Public Sub CrackedSectionAndCrackWidthMatchTheHandFormulas()
        Dim c = Balk(804, 0, 100, 0, 80)
        Dim d = 0.25 + Jarn(c).Max(Function(p) p.Y)
        Dim fAs = 4 * Math.PI * 0.016 ^ 2 / 4
        Dim alfa = 200000 / c.BetongMaterial.Betong.Ecm * (1 + 2)
        Dim rho = alfa * fAs / (0.3 * d)
        ' ρ already includes α, so x = d(√(2ρ + ρ²) − ρ) is the neutral axis of the cracked
        ' rectangle. σs = α·0.08 MNm·(d − x) / I, with I = b x³/3 + α As (d − x)².
        Dim x = d * (Math.Sqrt(2 * rho + rho ^ 2) - rho)
        Dim sigmas = alfa * 0.08 * (d - x) / (0.3 * x ^ 3 / 3 + alfa * fAs * (d - x) ^ 2)
        Dim bInv As Boolean, fRk, fZ, fYs, fZs As Single
        c.ResAnalysKort2ax(1, bInv, fRk, fZ, fYs, fZs)
        Assert.Equal(x, fZ, 3)
        Assert.Equal(sigmas, Resultat(c)(2), 0)
        ' Ec2 7.3.2 and (7.8), (7.9), (7.11): cover 35 + stirrup 12 mm, k1 0.8, k2 0.5.
        Dim hcef = Math.Min(2.5 * (0.5 - d), (0.5 - x) / 3)
        Dim rhoef = fAs / (0.3 * hcef)
        Dim ss = Resultat(c)(2), Es = 200000, fctm = c.BetongMaterial.Betong.fctm
        Dim eps = Math.Max((ss - 0.4 * fctm * (1 + Es / c.BetongMaterial.Betong.Ecm * rhoef) / rhoef) / Es, 0.6 * ss / Es)
        ' 0.047 is cover 35 mm plus stirrup 12 mm, in metres, and 0.425·k1·k2·ø/ρeff uses ø 0.016.
        ' The strain is the larger of the kt 0.4 expression and 0.6 σs/Es. wk in metres times 1000
        ' gives mm, checked to 0.01.
        Assert.Equal((3.4 * 0.047 + 0.8 * 0.5 * 0.425 * 0.016 / rhoef) * eps * 1000, Resultat(c)(3) * 1000, 2)
    End Sub

    <Fact>
    Public Sub StageIIWithoutEquilibriumLeavesNoCompressionZone()
        ' N at mid-depth above the only bars cannot be carried by a cracked section.
        Dim fBz(1010), fz(400), fa(400) As Single
        ' Strips 1 to 800, each 0.3 m wide and 0.5/800 m high, make a 300 × 500 section. One bar
        ' of 800 mm² sits at z 0.445.
        For i As Integer = 1 To 800 : fBz(i) = 0.3 : Next
        fz(1) = 0.445 : fa(1) = 0.0008
        Dim x, az, ddk, iz, ssc, sss As Single, szT As String = ""
        STDII2ax(0.025, 0.1, 0, 33000, 200000, 2, 0, 800, fBz, 0.5 / 800, 1, fz, fa, x, az, ddk, iz, ssc, sss, szT)
        ' No compression zone is found, so x is 0 and the bar carries N alone: 0.1 MN / 0.0008 m²
        ' = 125 MPa, with a message left in szT.
        Assert.Equal({0.0!, 0.445!}, {x, ddk})
        Assert.Equal(0.1 / 0.0008, sss, 1)
        Assert.NotEqual("", szT)
        ' The effective tension height is the least of 2.5(h - d), (h - x)/3 and h/2.
        Dim fDef, fAef, fAs As Single
        ' Taking 0.5 as h, 0.2 as x and 0.445 as d, the limits are 2.5·0.055 = 0.1375, 0.3/3 = 0.1
        ' and 0.25. So hc,ef = 0.1 and Aef = 0.3·0.1 = 0.03 m².
        CalcDefAef2ax(800, 0.5 / 800, fBz, 0.5, 0.2, 0.445, 1, fz, fa, fDef, fAef, fAs)
        Assert.Equal({0.1!, 0.03!, 0.0008!}, {CSng(Math.Round(fDef, 4)), CSng(Math.Round(fAef, 4)), fAs})
    End Sub
#End Region

End Class
