Imports Xunit
Imports synolor

' The program keeps its state in cyraDex and in shared members, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class BridgeTests
    ' A 2 x 10 m continuous deck strip, h 600, 1 m wide, q 50 kN/m: MEd -625 kNm and VEd 500 kN
    ' over the middle support (ULS shear 1.6 times the statics).
    Friend Shared ReadOnly Fil As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "bro.xml")

    ' The program as Sub main starts it (without the main form and its licence check).
    Friend Shared Function Start(Optional sFil As String = Nothing) As clsConcreteDesigner
        clsfrm.bWindowsform = False
        ' The model keeps its last material and switches in My.Settings: each test starts from the defaults.
        synolor.My.MySettings.Default.Reset()
        clsForceReduction.IndexMEdRed.Clear() : clsForceReduction.IndexVEdRed.Clear()
        cyraDex = New clscaeApp
        cyraDex.Construction.Initiera()
        If sFil IsNot Nothing Then cyraDex.Construction.GetResultFile(sFil)
        Return cyraDex.Construction
    End Function

    Friend Shared Function Rita(c As clsConcreteDesigner) As List(Of clsDrawObject)
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.CreateMain(enumShowGraphic.exz, 1000, 600, 0, 0, 1.0!, objs)
        Return objs
    End Function

    ' dlgSnittkraftReduktion as the main form shows it: the support, the choices of Val, OK, then
    ' the main form's check.
    Friend Shared Sub Reducera(c As clsConcreteDesigner, iStod As Integer, Val As Action(Of dlgSnittkraftReduktion))
        Dim dlg As New dlgSnittkraftReduktion
        AddHandler dlg.Shown, Sub()
                                  dlg.listSupport.SelectedIndex = iStod
                                  Val(dlg)
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        c.CheckModifierad()
    End Sub

    ' A copy of the result file in a folder of its own.
    Friend Shared Function Kopia() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "cdb" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        IO.File.Copy(Fil, IO.Path.Combine(dir, "bro.xml"))
        Return IO.Path.Combine(dir, "bro.xml")
    End Function

    <Fact>
    Public Sub StartShowsTheDefaultBeamOnceRecalculated()
        Dim c = Start()
        Assert.False(c.Valid)
        Assert.NotEqual(enumLicensStatus.eLicenseOk, CType(cyraDex.Licens.CheckThisApplicationsLicense(), enumLicensStatus))
        c.CheckModifierad(True)
        Assert.True(c.Valid)
        Assert.Equal(10.0!, c.Length.num)
        Assert.Equal(3, c.Geometry.path.Count(0))
        Assert.Contains(Rita(c), Function(o) o.bGeometri)
    End Sub

    <Fact>
    Public Sub ResultFileGivesLineSupportsForcesAndBars()
        Dim c = Start(Fil)
        Assert.True(c.Valid)
        Assert.Equal(20.0!, c.Length.num)
        Assert.Equal(11, c.NoOfSections.num)
        Assert.Equal("Bro 1", cyraDex.Info.Projekt)
        Assert.Equal(3, c.ForceReduction.list.Count)
        Dim objs = Rita(c)
        Assert.Contains(objs, Function(o) o.bArmJarn)
        Assert.Equal(3, objs.Where(Function(o) o.bUpplag).Count)
        ' A file with a second line (the same nodes under another id): both lines are read and listed.
        Dim sFil As String = Kopia()
        Dim t As String = IO.File.ReadAllText(sFil)
        Dim linje As String = t.Substring(t.IndexOf("<ResultNodeLine>"), t.IndexOf("</Input>") - t.IndexOf("<ResultNodeLine>"))
        IO.File.WriteAllText(sFil, t.Replace("</Input>", linje.Replace("Linje 1", "Linje 2") & "</Input>"))
        c = Start(sFil)
        Assert.Equal(2, clsLines.Count)
        Assert.Equal({"Linje 1", "Linje 2"}, clsLines.desc.Take(2))
        Assert.Equal(c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5), c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 1, 5))
        ' A second file read into the same program takes its own section height.
        IO.File.WriteAllText(sFil, t.Replace("<h>0.6</h>", "<h>0.8</h>"))
        c.GetResultFile(sFil)
        Assert.Equal(0.8!, c.Tvarsnitt.h.num)
    End Sub

    <Fact>
    Public Sub CrackControlFlagsConcreteStressAbove06Fck()
        ' Support section 6, min curve, C40: 7.2(2) limits the compression to 0.6 fck = 24 MPa.
        ' -900 kNm gives -18.8 MPa (within it), -1200 kNm with N -4000 kN gives -32 MPa.
        For Each mn In {({-900.0!, 0.0!}), ({-1200.0!, -4000.0!})}
            Dim c = Start(Fil)
            c.omSLSCrackControl.Value = True
            c.SLSCrackControl.Force.Load(5) : c.SLSCrackControl.Force.MEdmin.num = mn(0) : c.SLSCrackControl.Force.NEdmin.num = mn(1) : c.SLSCrackControl.Force.Save(5)
            c.CheckModifierad(True)
            cyraDex.Doc.Dispose()
            c.SLSCrackControl.Report(New List(Of Integer) From {0}, CInt(c.NoOfSections.num))
            Dim rad As String = cyraDex.Doc.Sida(1).Select(Function(r) r.Text).First(Function(r) r.StartsWith("je 1    6"))
            Assert.Equal(mn(1) < 0, rad.TrimEnd().EndsWith("7.2(2)"))
        Next
    End Sub

    <Fact>
    Public Sub TopSteelOverTheSupportFollowsTheStressBlock()
        ' C40 (fcd 26.7), fyd 435, slab strip (type 7): cover 35 without the stirrup, d = 600 - 35 - 8
        ' = 557: Fs (d - Fs / (2 b fcd)) = 0.625 MNm gives Fs 1.168 MN, As = 2690 mm2. Mid-span the
        ' top needs none.
        Dim c = Start(Fil)
        Dim As5 As Single = c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5)
        Assert.InRange(As5, 2650, 2750)
        Assert.Equal(0, c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 2))
        Assert.True(c.ULSBending.AsCalc.Amountmm2(enumEnvelope.max, 0, 2) > 1000)
        ' Sub main sets the language after reading the file; every Räkna om gives the same figures.
        c.SetLanguage()
        c.CheckModifierad(True)
        c.CheckModifierad(True)
        Assert.Equal(As5, c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5))
    End Sub

    <Fact>
    Public Sub StirrupsOnlyWhereVEdExceedsVRdc()
        ' VRd,c = 0.12 k (100 rho fck)^(1/3) b d = 261 kN; at the end support VEd 300 kN needs
        ' Asw/s = VEd / (0.9 d fywd cot(theta)) = 0.300 / (0.5013 * 434.8 * 1.5) = 918 mm2/m, below
        ' the minimum of EN 1992-1-1 (9.5N), 0.08 sqrt(40) / 500 * 1000 mm = 1012 mm2/m.
        Dim c = Start(Fil)
        Dim b = c.CurrentReinforcment.ShearBuffer
        Assert.InRange(b.asv(0, 0) * 1000000.0!, 1010, 1014)
        Assert.Equal(0, b.asv(0, 2))
    End Sub

    <Fact>
    Public Sub SaveThenOpenRestoresTheProject()
        Dim c = Start(Fil)
        Dim p As String = IO.Path.GetTempFileName()
        cyraDex.InputParam.SetIndataFileName(p)
        c.BetongMaterial.CmOk.num = 0.05!
        ' Support 2 with the moment to its edge, as the reduction dialog and the main form set it.
        c.ForceReduction.list(1).eMoment = enumForceRowReduction.SupportEdge
        c.CheckModifierad()
        Dim As5 As Single = c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5)
        Assert.True(cyraDex.SaveInputfile())
        Dim t As String = IO.File.ReadAllText(p)
        ' The open dialog lists input files holding the program's name and reads their result file.
        Assert.Contains("ConcreteDesignerBridge", t)
        Assert.Contains("<File>" & vbLf & "<Name>" & Fil & "</Name>", t.Replace(vbCr, ""))
        Dim nBars As Integer = c.CurrentReinforcment.AsBending.BendingList.count()
        c = Start()
        cyraDex.GetInputDataStd(p)
        c = cyraDex.Construction
        Assert.True(c.Valid)
        Assert.Equal(11, c.NoOfSections.num)
        Assert.Equal(0.05!, c.BetongMaterial.CmOk.num)
        Assert.Equal(nBars, c.CurrentReinforcment.AsBending.BendingList.count())
        ' The main form's refresh after Öppna: the reduction is back, with its top steel.
        c.CheckModifierad()
        Assert.Equal(enumForceRowReduction.SupportEdge, c.ForceReduction.list(1).eMoment)
        Assert.Equal(As5, c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5))
        ' So too when the open dialog reads the input file with its result file (after a drop).
        c = Start()
        cyraDex.GetInputDataSpec(p) : c.GetIndataParam(Fil) : c.CheckModifierad()
        Assert.Equal(As5, c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5))
        IO.File.Delete(p)
    End Sub

    <Fact>
    Public Sub SaveWritesTheResultFileBackAndSaveAsAsNumberedCopy()
        Dim sFil As String = Kopia()
        Dim c = Start(sFil)
        Dim As5 As Single = c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5)
        c.bSaveBrigadeFile = True
        cyraDex.InputParam.SetIndataFileName(IO.Path.Combine(IO.Path.GetDirectoryName(sFil), "proj.xml"))
        Assert.True(cyraDex.SaveInputfile())
        c.SaveBrigadeFile(True)
        Dim sKopia As String = IO.Path.Combine(IO.Path.GetDirectoryName(sFil), "bro_#00.xml")
        Assert.Equal(sKopia, c.ReadBrigadeFile.FileName)
        For Each f As String In {sFil, sKopia}
            c = Start(f)
            Assert.Equal(As5, c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5), 0)
        Next
    End Sub

    <Fact>
    Public Sub OpenDialogListsInputFilesAndRestoresTheChosenOne()
        Dim sFil As String = Kopia()
        Dim dir As String = IO.Path.GetDirectoryName(sFil)
        Dim c = Start(sFil)
        c.BetongMaterial.CmUk.num = 0.045!
        cyraDex.InputParam.SetIndataFileName(IO.Path.Combine(dir, "proj.xml"))
        cyraDex.SaveInputfile()
        c = Start()
        synolor.My.MySettings.Default.InputFilesPath = dir
        c.ReadBrigadeFile.FileName = sFil
        Dim dlg As New dlgLasSnittkrafter
        Dim rot As Windows.Forms.TreeNode = Nothing
        AddHandler dlg.Shown, Sub()
                                  rot = dlg.FileTree.Nodes(IO.Path.Combine(dir, "proj.xml"))
                                  dlg.FileTree.SelectedNode = rot
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        ' The input file's result file hangs under it, not under Default.
        Assert.Equal(sFil, rot.Nodes(0).Name)
        Assert.Equal(0, dlg.FileTree.Nodes("Default").Nodes.Count)
        c = cyraDex.Construction
        Assert.True(c.Valid)
        Assert.Equal(0.045!, c.BetongMaterial.CmUk.num)
    End Sub

    <Fact>
    Public Sub BasicDataSwitchesAndSectionCountKeepOrRebuild()
        Dim c = Start()
        c.CheckModifierad(True)
        c.ULSBending.Force.Load(1) : c.ULSBending.Force.MEdmax.num = 100 : c.ULSBending.Force.Save(1)
        Dim dlg As New dlgGrunddata
        AddHandler dlg.Shown, Sub()
                                  dlg.chkSLSCrackControl.Checked = True
                                  dlg.chkGeometri.Checked = True
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        Assert.Equal(enumDialogStatus.eNext, dlg.Status)
        Assert.True(c.omSLSCrackControl.Value And c.omGeometri.Value)
        ' More sections keep the forces, fewer rebuild them.
        c.NoOfSections.num = 5 : c.initialize()
        Assert.Equal(5, c.Geometry.path.Count(0))
        Assert.Equal(100, c.ULSBending.Force.GetForce(0, 1).MEdmax)
        c.NoOfSections.num = 2 : c.initialize()
        Assert.Equal(2, c.Geometry.path.Count(0))
    End Sub

    <Fact>
    Public Sub NewSectionsDoNotTakeTheForcesOfTheLastEditedSection()
        Dim c = Start()
        c.CheckModifierad(True)
        c.ULSBending.Force.Load(2) : c.ULSBending.Force.MEdmin.num = -200 : c.ULSBending.Force.Save(2)
        c.NoOfSections.num = 5 : c.initialize()
        Assert.Equal(-200, c.ULSBending.Force.GetForce(0, 2).MEdmin)
        Assert.Equal(0, c.ULSBending.Force.GetForce(0, 4).MEdmin)
        c.ULSBending.Force.Load(2) : c.ULSBending.Force.Save(2)
        c.NoOfSections.num = 2 : c.initialize()
        Assert.Equal(0, c.ULSBending.Force.GetForce(0, 0).MEdmin)
        Assert.Equal(100, c.ULSBending.Force.GetForce(0, 0).MEdmax)
    End Sub

    <Fact>
    Public Sub ParametersSetTheAnchorageSwitch()
        Dim c = Start(Fil)
        Dim dlg As New dlgParam
        AddHandler dlg.Shown, Sub()
                                  dlg.chkDragningVinkelrat.Focus()
                                  dlg.chkDragningVinkelrat.Checked = Not c.BetongMaterial.islbrqd.Value
                                  dlg.edtkt.Focus()
                                  dlg.OKButton.PerformClick()
                              End Sub
        Dim bFore As Boolean = c.BetongMaterial.islbrqd.Value
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        Assert.NotEqual(bFore, c.BetongMaterial.islbrqd.Value)
        c.CheckModifierad()
        Assert.Equal(c.BetongMaterial.islbrqd.Value, c.AsTop.islbrqd)
    End Sub

    <Fact>
    Public Sub AnchorageLengthIsLbrqdOrAlpha2TimesIt()
        ' fi 10, fyd 435, fctd 1.64: lb,rqd = 0.010/4 * 435 / (2.25 * 1.64) = 0.295 m. Clear
        ' spacing dg + 5 = 37 mm gives cd = 18.5 mm, alpha2 = 1 - 0.15 (18.5 - 10) / 10 = 0.8725.
        Dim r As New clsRebar(enumSectionSide.eBottom, 0.6!, 0.01!, 0.035!, 0.012!, 0.032!)
        r.fctd = 1.64!
        Assert.Equal(0.2947!, r.lb(435), 3)
        r.islbrqd = False
        Assert.Equal(0.8725! * 0.2947!, r.lb(435), 3)
        ' Never below lb,min = max(0.3 lb,rqd, 10 fi, 100 mm).
        Assert.Equal(0.1!, r.lb(100), 3)
    End Sub

    <Fact>
    Public Sub SectionForcesGridChangesTheDesign()
        Dim c = Start(Fil)
        Dim fore As Single = c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5)
        Dim dlg As New dlgSectionForces
        dlg.force = c.ULSBending.Force
        AddHandler dlg.Shown, Sub()
                                  dlg.GridEdit.CurrentRow = 5
                                  dlg.GridEdit.CurrentCol = 1
                                  dlg.GridEdit.Num = -800
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        Assert.Equal(-800, c.ULSBending.Force.GetForce(0, 5).MEdmin)
        c.CheckModifierad()
        Assert.True(c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5) > fore + 500)
    End Sub

    <Fact>
    Public Sub ShearGridChangesTheStirrups()
        Dim c = Start(Fil)
        ' The file holds shear forces: the main form's ULS shear menu is enabled at once.
        Assert.True(c.omKrafterSkjuv.Value)
        Dim dlg As New dlgKrafterSkjuv
        dlg.force = c.ULSShear.Force
        AddHandler dlg.Shown, Sub()
                                  dlg.GridEdit.CurrentRow = 2
                                  dlg.GridEdit.CurrentCol = 2
                                  dlg.GridEdit.Num = 400
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        c.CheckModifierad()
        Assert.True(c.CurrentReinforcment.ShearBuffer.asv(0, 2) > 0)
    End Sub

    <Fact>
    Public Sub ReductionToTheSupportEdgeLowersVEdAndMEd()
        ' The first thing after reading the file.
        Dim c = Start(Fil)
        Dim fore As Single = c.CurrentReinforcment.ShearBuffer.asv(0, 5)
        Dim As5 As Single = c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5)
        ' Support 2 (x 10): moment and shear to the support edge, width 600.
        Reducera(c, 1, Sub(dlg)
                           dlg.btnShear_SupportEdge.Checked = True
                           dlg.btnMoment_SupportEdge.Checked = True
                           dlg.edtUpplagsBredd.Text = "600"
                       End Sub)
        ' VEd at the left edge x 9.7 between 340 (x 8) and 500 kN: 476 kN.
        Dim n, m, v, m2 As Single
        c.ULSShear.GetDimVd(False, 0, 5, n, m, v)
        Assert.Equal(0.476!, v, 4)
        Assert.True(c.CurrentReinforcment.ShearBuffer.asv(0, 5) < fore)
        ' MEd at x 9.7 between -100 (x 8) and -625 kNm: -625 + 525 * 0.3 / 2 = -546 kNm; the top
        ' steel over the support follows without Räkna om.
        c.ULSBending.Force.GetDimMd(0, 5, n, m, v, n, m2, v)
        Assert.Equal(-0.54625!, m, 4)
        Assert.InRange(c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5), 2300, As5 - 300)
    End Sub

    <Fact>
    Public Sub ElementEdgeKeepsEachSectionsOwnNeighbour()
        Dim c = Start(Fil)
        Reducera(c, 1, Sub(dlg)
                           dlg.btnShear_ElementEdge.Checked = True
                           dlg.btnMoment_ElementEdge.Checked = True
                       End Sub)
        ' Support 2 (x 10) takes MEd -100 kNm and VEd 340 kN from x 8, the section after it
        ' MEd 67.5 kNm from x 14: not the other key's section.
        Dim n, m, v, m2 As Single
        c.ULSShear.GetDimVd(False, 0, 5, n, m, v)
        Assert.Equal(0.34!, v, 4)
        c.ULSBending.Force.GetDimMd(0, 5, n, m, v, n, m2, v)
        Assert.Equal(-0.1!, m, 4)
        c.ULSBending.Force.GetDimMd(0, 6, n, m, v, n, m2, v)
        Assert.Equal(0.0675!, m, 4)
    End Sub

    <Fact>
    Public Sub ElementEdgeShearOnTheRightOfADoubleSupportTakesTheSectionAfterIt()
        ' The file with the support at x 10 given twice, read with "dubbla snitt vid stöd" on (as
        ' dlgLasSnittkrafter's OK): sections 5 and 6 form support 1.
        Dim xml As String = IO.File.ReadAllText(Fil)
        Dim i As Integer = xml.IndexOf("<Node><NodeNumber>6<")
        Dim sFil As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(sFil, xml.Insert(i, xml.Substring(i, xml.IndexOf("</Node>", i) + 7 - i)))
        Dim c = Start()
        clsPathGeometry_bas.DoubleSectionsAtSupport = True
        c.GetResultFile(sFil)
        Reducera(c, 0, Sub(dlg) dlg.btnShear_ElementEdge.Checked = True)
        ' The right support section takes VEd 340 kN from x 12, not the left section's 500 kN.
        Dim n, m, v As Single
        c.ULSShear.GetDimVd(False, 0, 6, n, m, v)
        Assert.Equal(0.34!, v, 4)
        IO.File.Delete(sFil)
    End Sub

    <Fact>
    Public Sub LaidStirrupsAndBarsAreDrawnAndHoverShowsAHint()
        Dim c = Start(Fil)
        With c.CurrentReinforcment.AsShear.Data
            .Littera = "B1" : .xBeg.num = 0 : .xEnd.num = 2 : .Area.num = 0.001! : .Diameter.num = 0.012!
            .Save(0)
        End With
        c.CheckModifierad()
        Dim objs = Rita(c)
        Assert.Contains(objs, Function(o) o.bBygel)
        Dim hint As String = Nothing
        For z As Integer = 0 To 599
            c.MouseMove(500, z, objs)
            If c.ToolTipMsg.Contains("armeringen") Then hint = c.ToolTipMsg : Exit For
        Next
        Assert.NotNull(hint)
        ' Right click on the beam: the section at that x with its bars.
        c.GenereraTvarsnittVisa(500)
        Dim sektion As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.eShowSection
        c.Graphics.Create(400, 300, sektion)
        Assert.True(sektion.Count > 5)
    End Sub

    <Fact>
    Public Sub GenerateDropsTheEditedBarList()
        Dim c = Start(Fil)
        Dim ab = c.CurrentReinforcment.AsBending
        ab.BendingList.Load(0)
        Dim area0 As Single = ab.BendingList.Area.num
        ab.BendingList.Area.num = area0 * 2
        ab.BendingList.Save(0)
        c.CheckModifierad()
        ab.BendingList.Load(0)
        Assert.Equal(area0 * 2, ab.BendingList.Area.num)
        Dim dlg As New dlgGenAsBojning
        dlg.asbojning = ab
        AddHandler dlg.Shown, Sub() dlg.OKButton.PerformClick()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        Assert.True(dlg.Generated)
        Assert.False(ab.BendingList.omEdited.Value)
        ab.BendingList.Load(0)
        Assert.Equal(area0, ab.BendingList.Area.num)
    End Sub

    <Fact>
    Public Sub DiagramSettingsSetTheCurveFlags()
        Dim c = Start(Fil)
        Dim dlg As New dlgInstAsDiagram
        AddHandler dlg.Shown, Sub()
                                  dlg.chkShowAso.Checked = False
                                  dlg.rbtnMedel.Checked = True
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        Assert.False(c.Graphics.ifShowAso.Value)
        Assert.True(c.CurrentReinforcment.ifBendingAverage.Value)
        Dim dlgV As New dlgInstAsvKlassning
        dlgV.SetAsvDiagram()
        AddHandler dlgV.Shown, Sub()
                                   dlgV.chkSkjuvKurvaLinjer.Checked = False
                                   dlgV.chkSkjuvKurvaMedel.Checked = False
                                   dlgV.OKButton.PerformClick()
                               End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlgV)
        Assert.False(c.Graphics.ifULS_Shear_Curves.Value)
        Assert.False(c.CurrentReinforcment.ifBendingAverage.Value)
    End Sub

    <Fact>
    Public Sub SketchIsWrittenAsDxf()
        Dim c = Start(Fil)
        Dim p As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".dxf")
        c.ArmeringsSkiss.FilePath = p
        c.ArmeringsSkiss.Draw()
        c.ArmeringsSkiss.writefile()
        Dim t As String = IO.File.ReadAllText(p)
        Assert.Contains("ENTITIES", t)
        Assert.Contains("EOF", t)
        IO.File.Delete(p)
    End Sub

    <Fact>
    Public Sub ReportHasDiagramPagesAndTheTextWithSwedishHeadings()
        Dim c = Start(Fil)
        c.Graphics.Diagram = enumGraphics.ePrinter
        c.Graphics.InitDiagram(c.CurrentReinforcment)
        Assert.NotEmpty(c.Graphics.PageNumbers)
        cyraDex.Doc.Dispose()
        c.Report()
        Dim rader = Enumerable.Range(1, cyraDex.Doc.AntalSidor).SelectMany(Function(i) cyraDex.Doc.Sida(i)).Select(Function(r) r.Text).ToList()
        Assert.DoesNotContain(Nothing, rader)
        Assert.Contains("BGT böjarmering.@", rader)
        Assert.Contains(rader, Function(r) r.StartsWith("Förankringslängd"))
    End Sub

    <Fact>
    Public Sub AnchorageTableCallsTheBarsOverTheSupportTopBars()
        ' The extra bars over the middle support (x 10) take the hogging moment: they lie in the
        ' top (the min envelope), so their row in the report's anchorage table reads ök.
        Dim c = Start(Fil)
        cyraDex.Doc.Dispose()
        c.Report()
        Dim rader = Enumerable.Range(1, cyraDex.Doc.AntalSidor).SelectMany(Function(i) cyraDex.Doc.Sida(i)).Select(Function(r) r.Text).ToList()
        Dim i0 As Integer = rader.FindIndex(Function(r) r.StartsWith("Förankringslängd"))
        Dim stod = rader.Skip(i0 + 4).TakeWhile(Function(r) r.Trim() <> "").Select(Function(r) r.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)).Single(Function(t) CSng(t(2)) > 5)
        Assert.Equal("ök", stod(0))
    End Sub

    <Fact>
    Public Sub PlateNormalFromTheElementNodes()
        Dim noder As New Dictionary(Of Integer, structNodeCoord)
        For Each n In {New structNodeCoord With {.Label = 1, .XCoord = 0}, New structNodeCoord With {.Label = 2, .XCoord = 2},
                       New structNodeCoord With {.Label = 3, .XCoord = 2, .YCoord = 1, .ZCoord = 1}, New structNodeCoord With {.Label = 4, .YCoord = 1, .ZCoord = 1}}
            noder.Add(n.Label, n)
        Next
        Dim d As New StructNodeDirection
        clsBrigadeReaderHelper.CalculateDirectionData(New Element With {.Node1 = "1", .Node2 = "2", .Node3 = "3", .Node4 = "4"}, noder, d)
        ' A plate rising 1 in 1 across y: unit normal (0, -1, 1)/sqrt 2, not horizontal.
        Assert.Equal(0, d.A, 6)
        Assert.Equal(-Math.Sqrt(0.5), d.B, 6)
        Assert.Equal(Math.Sqrt(0.5), d.C, 6)
    End Sub

    <Fact>
    Public Sub ShearRangeWithBetaLowersTheStirrups()
        Dim c = Start(Fil)
        Dim fore As Single = c.CurrentReinforcment.ShearBuffer.asv(0, 0)
        Dim dlg As New dlgSheardim
        dlg.ShearDimList = c.CurrentReinforcment.ShearDimList
        AddHandler dlg.Shown, Sub()
                                  dlg.btnAdd.PerformClick()
                                  dlg.listShearDim.SelectedIndex = 0
                                  dlg.rbtnBeta.Checked = True
                                  dlg.cmbSectionFrom.SelectedIndex = 0
                                  dlg.cmbSectionToo.SelectedIndex = 1
                                  dlg.edtBeta.Focus()
                                  dlg.edtBeta.Text = "0,5"
                                  dlg.OKButton.Focus()
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        Assert.Single(c.CurrentReinforcment.ShearDimList.list)
        c.CheckModifierad()
        Assert.True(c.CurrentReinforcment.ShearBuffer.asv(0, 0) < fore)
    End Sub

    <Fact>
    Public Sub SectionVariationsGridChangesTheHeight()
        Dim c = Start(Fil)
        c.omGeometri.Value = True
        Dim fore As Single = c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5)
        Dim dlg As New dlgGeometri
        AddHandler dlg.Shown, Sub()
                                  dlg.GridEdit.CurrentRow = 5
                                  For k As Integer = 1 To 2
                                      dlg.GridEdit.CurrentCol = k
                                      dlg.GridEdit.Num = 0.9!
                                  Next
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        c.CheckModifierad()
        Assert.True(c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5) < fore * 0.75!)
    End Sub

    <Fact>
    Public Sub AShearRangeAddedByMistakeIsDeletedAtOnce()
        Dim c = Start(Fil)
        Dim dlg As New dlgSheardim
        dlg.ShearDimList = c.CurrentReinforcment.ShearDimList
        AddHandler dlg.Shown, Sub()
                                  dlg.btnAdd.PerformClick()
                                  dlg.btnAdd.PerformClick()
                                  dlg.btnDelete.PerformClick()
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        Assert.Single(c.CurrentReinforcment.ShearDimList.list)
        Assert.Equal(1, dlg.listShearDim.Items.Count)
    End Sub

    <Fact>
    Public Sub GeneratedTopBarsOverTheSupportCoverTheCrackWidthSteel()
        ' Over the middle support (x 10) the crack width asks for more top steel than ULS bending.
        Dim c = Start(Fil)
        Dim As5 As Single = c.SLSCrackWidth.AsCalc.Amountmm2(enumEnvelope.min, 0, 5)
        Assert.True(As5 > c.ULSBending.AsCalc.Amountmm2(enumEnvelope.min, 0, 5))
        Dim bl = c.CurrentReinforcment.AsBending.BendingList
        Dim topp As Single = 0
        For i As Integer = 0 To bl.count() - 1
            bl.Load(i)
            If bl.Envelope = enumEnvelope.min AndAlso bl.xBeg.num <= 10 AndAlso bl.xEnd.num >= 10 Then topp += bl.Area.num * 1000000.0!
        Next
        Assert.True(topp >= As5)
    End Sub
End Class
