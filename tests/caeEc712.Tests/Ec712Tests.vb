Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports synolor

''' <summary>
''' The jobs of caeEc712 through clsEc712 and its dialogs, joined as frmMain joins them, then the
''' rules of the calculation (bearing capacity, sliding, settlement) on the example of Ec7.
''' </summary>
Public Class Ec712Tests

#Region "Hjälp"
    ' Sub main without frmMain: the module state of the calculation (FJORD, FLAST) is first ended
    ' after the example's rows, as in a fresh process.
    Private Shared Function Starta() As clsEc712
        clsfrm.bWindowsform = False
        ' A new clscaeApp each time gives every test its own model and report document.
        cyraDex = New clscaeApp
        FJORD(2, 0, 0, 0, 0, 0, 0, 0, 0, 0, "SAVE")
        FLAST(3, 0, 0, 0, 0, 0, 0, 0, "SAVE")
        cyraDex.Construction.Initialize()
        Return cyraDex.Construction
    End Function

    ' frmMain.Modifierad
    Private Shared Sub Modifierad()
        ' CheckModifierad returns whether it recalculated; with False, a second call without
        ' changes returns False, as ChangedLoadStageAloneRecalculates checks.
        cyraDex.Construction.CheckModifierad(False)
    End Sub

    ' Shows dlg as frmMain does (ShowDlgModal) and, once its own Shown has filled it, runs act.
    Private Shared Sub Visa(dlg As Form, act As Action)
        ' act runs 100 ms after Shown, on the UI thread, while ShowDlgModal holds the dialog up;
        ' every act passed in ends with a button click that closes the dialog.
        Dim t As New Timer With {.Interval = 100}
        Dim visad As EventHandler = Sub() t.Start()
        AddHandler t.Tick, Sub()
                               t.Stop()
                               act()
                           End Sub
        AddHandler dlg.Shown, visad
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        ' The handler is removed so that a dialog shown again, as dlgGrunddata in
        ' UntickedStripShowsLyAndTickingSetsTheStrip, runs only the new act.
        RemoveHandler dlg.Shown, visad
    End Sub

    ' Types sText into the box (or ticks the check box) and runs its Validating handler, as leaving
    ' the box does.
    Private Shared Function Skriv(dlg As Form, c As Control, sText As String) As Boolean
        ' CBool accepts "True" and "False"; for other controls the text is set as given, so
        ' callers pass numbers through ToString to get the current culture's decimal sign.
        If TypeOf c Is CheckBox Then CType(c, CheckBox).Checked = CBool(sText) Else c.Text = sText
        Dim e As New CancelEventArgs
        ' The handler is found by name, so every control passed must have a non-public instance
        ' method named after it plus _Validating; otherwise GetMethod returns Nothing and the call
        ' throws.
        dlg.GetType().GetMethod(c.Name & "_Validating", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(dlg, {c, e})
        ' True when the handler left Cancel unset, meaning the dialog accepted the value.
        Return Not e.Cancel
    End Function

    ' The report as Resultat > Rapport writes it.
    Private Shared Function Rader() As List(Of String)
        ' Every call rebuilds the document from the current model, so the lines read reflect the
        ' latest Modifierad.
        cyraDex.Doc.Dispose()
        cyraDex.Construction.report()
        Dim lista As New List(Of String)
        ' Pages are numbered 1 to AntalSidor, and their rows' Text values are collected in page
        ' order.
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            lista.AddRange(cyraDex.Doc.Sida(i).Select(Function(r) r.Text))
        Next
        Return lista
    End Function

    ' The numbers of each report line under the heading that starts with sRubrik.
    Private Shared Function Tabell(sRubrik As String) As List(Of Double())
        Dim tab As New List(Of Double())
        Dim d As Double
        ' Reads the lines after the first one that starts with sRubrik, up to a line ending in @;
        ' if no heading matches, the result is empty.
        For Each rad In Rader().SkipWhile(Function(r) Not r.StartsWith(sRubrik)).Skip(1)
            If rad.EndsWith("@") Then Exit For
            ' Only tokens that parse as numbers in the current culture are kept, so labels and
            ' units drop out; a line with a label followed by 1, 10.0 and 45.4 gives {1, 10.0,
            ' 45.4}.
            Dim tal = rad.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Where(Function(s) Double.TryParse(s, d)).Select(Function(s) Double.Parse(s)).ToArray()
            ' Lines without numbers are left out, so the list indices count numeric lines only.
            If tal.Length > 0 Then tab.Add(tal)
        Next
        Return tab
    End Function

    Private Shared Function Ritning() As List(Of clsDrawObject)
        Dim objekt As New List(Of clsDrawObject)
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        ' Every call builds a new object list on a 960 x 600 canvas; the click and mouse
        ' coordinates used in the tests are in that space.
        cyraDex.Construction.Graphics.Create(960, 600, objekt, False)
        Return objekt
    End Function

    ' A third load, "Sättning" PzEd 60, as the grid of dlgLaster stores it.
    Private Shared Sub Sattningslast(c As clsEc712)
        ' Index 2 is the third load type, Sättning, in the grid's combo list, and Save(2) writes
        ' the third row.
        c.Laster.Lasttyp.Index = 2
        c.Laster.Spxd.num = 0 : c.Laster.Spzd.num = 60 : c.Laster.Smyd.num = 0
        c.Laster.Save(2)
        ' Antal is raised only after the row is saved, so the model counts the new load;
        ' Modifierad then recalculates.
        c.Laster.Antal = 3
        c.Laster.SetEof()
        Modifierad()
    End Sub
#End Region

#Region "Jobb"
    <Fact>
    Public Sub StartDrawsTheExampleSection()
        Starta()
        Dim geo = Ritning().Where(Function(o) o.bGeometri).ToList()
        ' Geometry objects in drawing order: Id 2 is the slab and 100 the first soil layer, layer
        ' Ids being 100 plus the layer index.
        Assert.Equal({0, 0, 2, 100}, geo.Select(Function(o) o.Id))
        Assert.Equal({"eLGrey", "eLGrey", "eGreen", "eLera"}, geo.Select(Function(o) o.FillColour.ToString()))
        ' Ritning builds a fresh list each time, so the second call still gives 8 objects rather
        ' than a growing count.
        Assert.Equal(8, Ritning().Count)
    End Sub

    <Fact>
    Public Sub ReportOfTheExample()
        Starta()
        ' Without the tick in dlgGrunddata every self-weight row ends in 0;
        ' GrunddataCalculatesSelfWeightAndEarthPressure ticks it and gets 46.8 in the first row.
        Assert.All(Tabell("Egenvikt betong"), Sub(r) Assert.Equal(0.0, r.Last()))
        Dim bar = Tabell("Resultat allmänna")
        Assert.Equal(2, bar.Count)
        ' The first result row, for load 1 and layer 1; FileSavedAtStartReopensWithTheExample
        ' expects the same row after reopening.
        Assert.Equal({1, 1, 1.0, 1.82, 153.73, 19.08, 0, 172.81, 33.03}, bar(0))
        Assert.Equal({1, 10.0, 45.4, 0, 0}, Tabell("Kontroll av glidning").Single())
    End Sub

    <Fact>
    Public Sub GrunddataCalculatesSelfWeightAndEarthPressure()
        Starta()
        Dim dlg As New dlgGrunddata
        Visa(dlg, Sub()
                      Skriv(dlg, dlg.chkCalcEgvJordtryck, "True")
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.Equal(enumDialogStatus.eNext, dlg.Status)
        Modifierad()
        ' With the tick, the result and sliding rows grow against the unticked example: 62.74
        ' against 33.03 and 60.1 against 45.4.
        Assert.Equal({46.8, -5.7, 24.3, 2.8}, Tabell("Egenvikt betong").Select(Function(r) r.Last()))
        Assert.Equal({1, 4.3, 0, 131.1, 0, 20.3}, Tabell("Dimensionerande lasteffekt")(0))
        Assert.Equal({1, 1, 1.0, 2.09, 150.65, 18.68, 0, 169.33, 62.74}, Tabell("Resultat allmänna")(0))
        Assert.Equal({1, 12.2, 60.1, 0, 0}, Tabell("Kontroll av glidning").Single())
    End Sub

    <Fact>
    Public Sub GroundwaterAboveTheBaseLiftsOnlyTheSubmergedConcrete()
        Starta()
        Dim dlg As New dlgGrunddata
        Visa(dlg, Sub()
                      Skriv(dlg, dlg.chkCalcEgvJordtryck, "True")
                      ' -1 puts the water 1 m above the base; ToString writes it as a user in the
                      ' current culture would type it.
                      Skriv(dlg, dlg.edtZgvy, (-1).ToString())
                      dlg.OKButton.PerformClick()
                  End Sub)
        Modifierad()
        ' Water 1 m above the base: the 0.5 m slab (2.4 x 1) and the lowest 0.5 m of the column
        ' (0.6 x 1) lose 10 kN/m³: 46.8 - 12 - 3.
        Assert.Equal(31.8, Tabell("Egenvikt betong")(0).Last())
    End Sub

    <Fact>
    Public Sub UntickedStripShowsLyAndTickingSetsTheStrip()
        Dim c = Starta()
        Dim dlg As New dlgGrunddata
        Visa(dlg, Sub()
                      ' Unticking the strip leaves ly, Ypc and By visible for editing in
                      ' dlgGeometri, as bSynlig records.
                      Skriv(dlg, dlg.chkPlattstrimla, "False")
                      dlg.OKButton.PerformClick()
                  End Sub)
        Modifierad()
        Dim geo As New dlgGeometri, bSynlig As Boolean
        Visa(geo, Sub()
                      bSynlig = geo.edtLy.Visible And geo.edtYpc.Visible And geo.edtBy.Visible
                      Skriv(geo, geo.edtLy, (3.0).ToString())
                      geo.OKButton.PerformClick()
                  End Sub)
        Modifierad()
        Assert.True(bSynlig)
        ' The report's slab length line shows the 3.0 typed into edtLy, formatted with two
        ' decimals.
        Assert.Contains(Rader(), Function(r) r.StartsWith("Längd grundplatta") And r.Contains((3.0).ToString("F2")))
        ' The same dlgGrunddata instance is shown again; ticking the strip resets ly, Ypc and By
        ' to 1, 0.5 and 1.
        Visa(dlg, Sub()
                      Skriv(dlg, dlg.chkPlattstrimla, "True")
                      dlg.OKButton.PerformClick()
                  End Sub)
        Modifierad()
        Assert.Equal({1.0!, 0.5!, 1.0!}, {c.Geometri.ly.num, c.Geometri.Ypc.num, c.Geometri.By.num})
    End Sub

    <Fact>
    Public Sub GeometriRefusesLx120AndTheDrawingFollows()
        Dim c = Starta()
        ' The slab object at index 2 is taken from the drawing of the example, before lx changes.
        Dim platta = Ritning()(2)
        Dim dlg As New dlgGeometri, bOk120, bOk36 As Boolean
        Visa(dlg, Sub()
                      ' 120 is refused by edtLx_Validating; 3.6 is accepted and stays in the box
                      ' when OK is clicked.
                      bOk120 = Skriv(dlg, dlg.edtLx, "120")
                      bOk36 = Skriv(dlg, dlg.edtLx, (3.6).ToString())
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.False(bOk120)
        Assert.True(bOk36)
        Assert.True(c.CheckModifierad(False))
        Assert.Equal(3.6!, c.Geometri.lx.num)
        ' The slab reaches 3 m from its left edge (411 px at 240/1.75 px per m) only with lx 3.6,
        ' and its width line starts at that edge.
        Dim rit = Ritning()
        ' 3 m x 240/1.75 ≈ 411.4 px; the old 2.4 m slab spans about 329 px and the new 3.6 m slab
        ' about 494 px, so only the new one is hit at x 411.
        Assert.False(platta.Klickad(411, 206))
        Assert.True(rit(2).Klickad(411, 206))
        Assert.Equal(rit(2).lxstart, rit(5).lxstart)
    End Sub

    <Fact>
    Public Sub SattningLoadInTheGridGivesTheSettlement()
        Dim c = Starta()
        Dim dlg As New dlgLaster
        Visa(dlg, Sub()
                      ' Row 2 is the third load; column 0 takes the type and column 3 the value,
                      ' PzEd 60 as in Sattningslast.
                      dlg.GridEdit.Rows(2).Cells(0).Value = "Sättning"
                      dlg.GridEdit.Rows(2).Cells(3).Value = "60"
                      dlg.OKButton.PerformClick()
                  End Sub)
        Modifierad()
        Assert.Equal(3, c.Laster.Antal)
        Assert.Equal({3, 1, 1.0, 2.4, 147.99, 18.33, 0, 166.33, 25.0}, Tabell("Resultat allmänna")(2))
        ' The first numbers of these rows are the loads 1, 2 and 3.
        Assert.Equal({1.0, 2.0, 3.0}, Tabell("Laster uk grundplatta").Select(Function(r) r(0)))
        ' The eight-number rows are the sublayers: the example's 20 m layer gives five, and column
        ' 2 reads 4.0 for each, 20 / 5.
        Dim satt = Tabell("Sättningsberäkning").Where(Function(r) r.Length = 8).ToList()
        Assert.Equal({4.0, 4.0, 4.0, 4.0, 4.0}, satt.Select(Function(r) r(2)))
        Assert.Equal({4.36, 2.29, 1.55, 1.17, 0.94}, satt.Select(Function(r) r(5)))
        ' RightClickDeletesTheLayerAndItsSublayers expects this same three-number row after the
        ' second layer is removed.
        Assert.Equal({10.3, 1.6, 1.6}, Tabell("Sättningsberäkning").Single(Function(r) r.Length = 3))
    End Sub

    <Fact>
    Public Sub JordEditIsSavedToTheLayer()
        Dim c = Starta()
        Sattningslast(c)
        Ritning()
        Dim dlg As New dlgJord
        Visa(dlg, Sub()
                      Skriv(dlg, dlg.edtDz, "10")
                      dlg.OKButton.PerformClick()
                  End Sub)
        ' The dialog edits the loaded layer; Save writes it back to index Antal - 1, which with
        ' one layer is 0.
        c.Jord.Save(CShort(c.Jord.Antal - 1))
        Modifierad()
        Assert.Equal(10.0, Tabell("Jord under").Single()(1))
        ' 10 m over the five sublayers gives 2.0 m each, against 4.0 with 20 m.
        Assert.All(Tabell("Sättningsberäkning").Where(Function(r) r.Length = 8), Sub(r) Assert.Equal(2.0, r(2)))
    End Sub

    <Fact>
    Public Sub NewLayerIsDrawnAndEntersTheBearingTable()
        Dim c = Starta()
        ' Add appends a layer, and Load makes it the one dlgJord shows.
        c.Jord.Add()
        c.Jord.Load(CShort(c.Jord.Antal - 1))
        Dim dlg As New dlgJord
        Visa(dlg, Sub()
                      Skriv(dlg, dlg.edtDz, "5")
                      Skriv(dlg, dlg.edtFik, "30")
                      dlg.OKButton.PerformClick()
                  End Sub)
        c.Jord.Save(CShort(c.Jord.Antal - 1))
        Modifierad()
        ' The new layer is drawn with Id 101, 100 plus index 1, and with 30 in edtFik it gets the
        ' sand fill.
        Dim lager = Ritning().Single(Function(o) o.Id = 101)
        Assert.Equal(enumFarg.eSand, lager.FillColour)
        ' Rows for load 1 now run over layers 1 and 2.
        Assert.Equal({1, 2}, Tabell("Resultat allmänna").Where(Function(r) r(0) = 1).Select(Function(r) CInt(r(1))))
    End Sub

    <Fact>
    Public Sub RightClickDeletesTheLayerAndItsSublayers()
        Dim c = Starta()
        Sattningslast(c)
        c.Jord.Add()
        c.Jord.dz.num = 5 : c.Jord.Save(1)
        Modifierad()
        ' Two layers give ten sublayer rows, five each.
        Assert.Equal(10, Tabell("Sättningsberäkning").Where(Function(r) r.Length = 8).Count)
        Dim objekt = Ritning()
        Dim lager = objekt.Single(Function(o) o.Id = 101)
        ' frmMain.pictGrafik_MouseDown on the second layer
        ' Layer 2 (5 m under 20 m) fills the last fifth of the 240 px the layers take.
        Dim x As Integer = 480, z As Integer = lager.lzstart + 230
        ' Hit testing takes coordinates relative to each object's start, and Last picks the object
        ' drawn last among those hit; 230 lies past 192, where the last 48 px (240 / 5) begin.
        Dim traff = objekt.Last(Function(o) o.Klickad(x - o.lxstart, z - o.lzstart))
        ' Layer Ids are 100 plus the layer index, so the hit on Id 101 gives index 1.
        Dim Index As Short = traff.Id - 100
        c.Jord.Load(Index)
        Dim dlg As New dlgJord
        ' PerformClick only clicks a button that can be selected, so the delete button is made
        ' visible before the dialog is shown.
        dlg.DeleteButton_Visible = True
        Visa(dlg, Sub() dlg.btnDelete.PerformClick())
        ' Delete() tells whether the dialog ended through its delete button; otherwise the layer
        ' is saved back as edited.
        If dlg.Delete() Then c.Jord.Delete(Index) Else c.Jord.Save(Index)
        Modifierad()
        Assert.Equal(1, c.Jord.Antal)
        ' Back to one layer: five sublayer rows and the same summary row as with the example's
        ' single layer and the Sättning load.
        Assert.Equal(5, Tabell("Sättningsberäkning").Where(Function(r) r.Length = 8).Count)
        Assert.Equal({10.3, 1.6, 1.6}, Tabell("Sättningsberäkning").Single(Function(r) r.Length = 3))
    End Sub

    <Fact>
    Public Sub MouseFindsGroundSlabAndLayer()
        Dim c = Starta()
        Dim objekt = Ritning()
        ' x 60 and 900 lie beside the slab on the 960 px canvas and 480 is its centre; at z 590,
        ' near the bottom edge, nothing is found.
        Assert.Equal({"Mark", "Grundplatta", "Jordlager", "Mark", Nothing},
                     {c.MouseMove(60, 200, objekt), c.MouseMove(480, 250, objekt), c.MouseMove(480, 420, objekt), c.MouseMove(900, 200, objekt), c.MouseMove(480, 590, objekt)})
        ' The same relative hit test as in RightClickDeletesTheLayerAndItsSublayers finds the
        ' slab, Id 2, at the centre point.
        Dim platta = objekt.Last(Function(o) o.Klickad(480 - o.lxstart, 250 - o.lzstart))
        Assert.Equal(2, platta.Id)
    End Sub

    <Fact>
    Public Sub GuideLeadsThroughTheFourDialogs()
        Starta()
        Dim steg() As Form = {New dlgGrunddata, New dlgGeometri, New dlgLaster, New dlgJord}
        cyraDex.frm.BeginGuide()
        Dim texter As New List(Of String)
        For Each dlg In steg
            ' Find with True also searches nested containers, so the button is found wherever the
            ' dialog places it.
            Dim ok As Button = CType(dlg.Controls.Find("OKButton", True)(0), Button)
            Visa(dlg, Sub()
                          texter.Add(ok.Text)
                          ok.PerformClick()
                      End Sub)
            ' Status is read late-bound, since Form itself has no such member.
            Assert.Equal(enumDialogStatus.eNext, CType(CallByName(dlg, "Status", CallType.Get), enumDialogStatus))
        Next
        cyraDex.frm.EndGuide()
        Assert.All(texter, Sub(s) Assert.Equal("&Nästa >", s))
    End Sub

    <Fact>
    Public Sub FileSavedAtStartReopensWithTheExample()
        Dim sFil As String = IO.Path.GetTempFileName()
        ' The file is saved from the untouched example.
        Starta()
        cyraDex.InputParam.SetIndataFileName(sFil)
        Assert.True(cyraDex.SaveInputfile())
        ' A second Starta gives a new model, which is then changed so that reading the file has
        ' values to restore.
        Dim c = Starta()
        c.Geometri.lx.num = 1 : c.Jord.dz.num = 5 : c.Jord.Save(0)
        Modifierad()
        ' Öppna: the framework reads the file into the model, frmMain recalculates.
        cyraDex.GetInputDataStd(sFil)
        ' True forces the recalculation after reading.
        c.CheckModifierad(True)
        Assert.Equal({2.4!, 20.0!}, {c.Geometri.lx.num, c.Jord.dz.num})
        Assert.Equal({1, 1, 1.0, 1.82, 153.73, 19.08, 0, 172.81, 33.03}, Tabell("Resultat allmänna")(0))
        IO.File.Delete(sFil)
    End Sub

    <Fact>
    Public Sub AboutTextHasFourHeadings()
        Starta()
        Dim rubriker As New List(Of Integer), s As String = Nothing, b As Boolean
        Dim r As Integer = 0
        ' GetAboutText fills s and b for row r and returns False past the last row; b marks a
        ' heading.
        While cyraDex.GetAboutText(r, s, b)
            If b Then rubriker.Add(r)
            r += 1
        End While
        Assert.Equal({1, 3, 5, 7}, rubriker)
        ' Nine rows, 0 to 8, with headings on the odd ones.
        Assert.Equal(9, r)
    End Sub
#End Region

#Region "Regler"
    <Fact>
    Public Sub ReadFileWithFewerLayersAndLoadsRecalculatesWithoutTheOldOnes()
        Dim sFil As String = IO.Path.GetTempFileName()
        Dim c = Starta()
        cyraDex.InputParam.SetIndataFileName(sFil)
        ' Saved with the example's two loads and one layer, before a third load and a second layer
        ' are added.
        cyraDex.SaveInputfile()
        Sattningslast(c)
        c.Jord.Add()
        Modifierad()
        cyraDex.GetInputDataStd(sFil)
        c.CheckModifierad(True)
        ' After reading, only the two saved loads give results, and without the Sättning load no
        ' settlement rows appear.
        Assert.Equal(2, Tabell("Resultat allmänna").Count)
        Assert.Empty(Tabell("Sättningsberäkning"))
        IO.File.Delete(sFil)
    End Sub

    <Fact>
    Public Sub ChangedLoadStageAloneRecalculates()
        Dim c = Starta()
        ' Load 1 is the second load; setting its type to 0, Brottstadie in the combo list, is a
        ' change the next check detects.
        c.Laster.Load(1)
        c.Laster.Lasttyp.Index = 0
        c.Laster.Save(1)
        Assert.True(c.CheckModifierad(False))
        ' Sliding is now checked for both loads, where the example gives one row.
        Assert.Equal(2, Tabell("Kontroll av glidning").Count)
        ' Nothing changed since the last check, so it returns False.
        Assert.False(c.CheckModifierad(False))
    End Sub

    <Fact>
    Public Sub BearingFactorsOfAFrictionLayer()
        Starta()
        ' fi 30°, c 0, strip 2 m with a central vertical load: NQ = e^(π tan φ) tan²(45 + φ/2).
        Dim LEF, BEF, NC, XIC, Q, NQ, XIQ, YPR, NY, XIY, QB As Single
        ' The eleven variables after the inputs receive the results.
        BAREQ(5, 0, Math.PI / 6, 18, 20, 0, 0, 100, 0, 0, 2, 1, 1, 0.5, 1, 16, 20, 5, 0, LEF, BEF, NC, XIC, Q, NQ, XIQ, YPR, NY, XIY, QB)
        ' e^(π tan 30°) = e^1.814 ≈ 6.13 and tan² 60° = 3, so NQ ≈ 18.40; NC = (NQ - 1) cot 30° =
        ' 17.40 x 1.732 ≈ 30.14.
        Assert.Equal(18.40, NQ, 2)
        Assert.Equal(30.14, NC, 2)
        Assert.Equal(2.0, BEF, 3)
        Assert.Equal(16.0, Q, 3)
        ' With c 0 the cohesion term drops out of QB, leaving only the surcharge and self-weight
        ' terms.
        Assert.Equal(Q * NQ * XIQ + 0.5 * YPR * BEF * NY * XIY, QB, 2)
    End Sub

    <Fact>
    Public Sub SlidingOfAFrictionLayerIsCappedByTbdmax()
        Dim c = Starta()
        c.Jord.Fik.num = 30 : c.Jord.Save(0)
        ' tan 30° ≈ 0.577 exceeds 0.1, so Tbdmax governs the sliding resistance.
        c.Glidning.Tbdmax.num = 0.1
        Modifierad()
        ' min(q tan 30°, 0.1 q) · Bef: 0.1 · 60 kN
        Assert.Equal(6.0, Tabell("Kontroll av glidning").Single()(2), 1)
    End Sub
#End Region

End Class
