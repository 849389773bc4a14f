Imports Xunit
Imports synolor

' The profile list, the steel grades and cyraDex are shared, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class StalTests

    ''' <summary>The program as Sub main starts it: HEA 200, S355J2, one force -287 kN / 44 kNm.</summary>
    Friend Shared Function Start() As clsEc301
        clsfrm.bWindowsform = False
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        cyraDex.Construction.GetProfile(clsSteelProfileList.Instance.FindRecNr("HEA 200")).Rot90 = False
        cyraDex.Construction.SectionForce.items.Clear()
        cyraDex.Construction.SectionForce.items.Add(New clsSectionForce(-287, 44, 0, 0))
        Return cyraDex.Construction
    End Function

    Friend Shared Function GMax(ByRef sFormel As String) As Single
        Dim NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, Utn As Single
        cyraDex.Construction.log.Ec_Log_M(0, NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, Utn, sFormel, "GMAX")
        Return Utn
    End Function

    ''' <summary>One check of a single force; the governing row of ec3 (NRd, χ, k, MyRd, k, MzRd, utn) and the class.</summary>
    Friend Shared Function Kontroll(ByVal f As clsSectionForce, ByRef sFormel As String, ByRef iKlass As Integer) As Single()
        cyraDex.Construction.SectionForce.items.Clear()
        cyraDex.Construction.SectionForce.items.Add(f)
        cyraDex.Construction.CheckModifierad()
        Dim r(6) As Single
        cyraDex.Construction.ec3.Ec3_Log_M(r(0), r(1), r(2), r(3), r(4), r(5), r(6), sFormel, iKlass, "LOAD")
        Return r
    End Function

    ''' <summary>Shows dlg modally as the program does and runs act once it is shown.</summary>
    Private Shared Sub Visa(dlg As Windows.Forms.Form, act As Action)
        Dim t As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               act()
                           End Sub
        Dim visad As EventHandler = Sub() t.Start()
        AddHandler dlg.Shown, visad
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        RemoveHandler dlg.Shown, visad
    End Sub

    <Fact>
    Public Sub StartLaddarProfilerOchRitarHEA200()
        Dim c As clsEc301 = Start()
        Assert.Equal("HEA", c.Section.Typ)
        Assert.Equal(5383, c.Section.Area_mm2, 0)
        Assert.Equal(429.5, c.Section.Wply_mm3 / 1000, 1)
        ' Am/V = 1.136 m²/m / 0.005383 m².
        Assert.Equal(211, c.Section.AmV, 0)
        Assert.Equal({"Alla", "HEA", "HEB", "IPE"}, clsSteelProfileList.Instance.GetTypeItems())
        Assert.Equal(5, clsSteelProfileList.Instance.GetSelectedIndex("HEA"))
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.eProfil
        c.Graphics.Create(800, 600, objs)
        Assert.True(objs(0).bGeometri)
        Assert.Equal("HEA 200", objs.Last.text)
    End Sub

    ''' <summary>
    ''' The start case, hand-checked: λz = 1.58, χz = 0.291 (curve c), Mcr = 134 kNm, χLT = 0.658,
    ''' 6.62: 287/556 + kzy·44/100.4 = 0.92.
    ''' </summary>
    <Fact>
    Public Sub StartfalletGerEkvation662()
        Dim c As clsEc301 = Start()
        Dim sFormel As String = "", iKlass As Integer
        Dim r() As Single = Kontroll(New clsSectionForce(-287, 44, 0, 0), sFormel, iKlass)
        Assert.Equal("6.62", sFormel)
        Assert.Equal(2, iKlass)
        Assert.Equal(0.291!, r(1), 2)
        Assert.Equal(100.4!, r(3), 0)
        Assert.Equal(0.924!, GMax(sFormel), 2)
        ' A shorter buckling length about z gives a lower utilisation.
        c.InputData.Lkz.num = 3
        c.CheckModifierad()
        Assert.True(GMax(sFormel) < 0.7)
    End Sub

    <Fact>
    Public Sub SparaOchOppnaGerSammaProfilKvalitetOchKrafter()
        Dim c As clsEc301 = Start()
        c.GetProfile(clsSteelProfileList.Instance.FindRecNr("IPE 200")).Rot90 = True
        c.InputData.pSteelGrade = clsListOfSteelGrades.Instance.GetpSteelGrade("S275")
        c.InputData.Lky.num = 4.5
        c.SectionForce.items.Add(New clsSectionForce(-10, 5, 1, 20))
        Dim sFil As String = IO.Path.Combine(IO.Path.GetTempPath(), "caeEc301_test.xml")
        cyraDex.InputParam.SetIndataFileName(sFil)
        Assert.True(cyraDex.SaveInputfile())

        Start()
        cyraDex.GetInputDataStd(sFil)
        c = cyraDex.Construction
        Assert.Equal("IPE 200", c.Section.Desc)
        Assert.True(c.Section.Rot90)
        Assert.Equal("S275", c.InputData.pSteelGrade.Grade())
        Assert.Equal(4.5!, c.InputData.Lky.num)
        Assert.Equal(2, c.SectionForce.Antal)
        Assert.Equal(20, c.SectionForce.items(1).VEd.num)
        IO.File.Delete(sFil)
    End Sub

    ''' <summary>Indata > Material: choosing IPE 200 in dlgStal makes it the section that is drawn.</summary>
    <Fact>
    Public Sub MaterialValjerIPE200()
        Dim c As clsEc301 = Start()
        Dim dlg As New dlgStal
        dlg.steelProfil = c.Section
        Visa(dlg, Sub()
                      dlg.cmbTyp.Text = "IPE"
                      dlg.lstProfil.SelectedItem = "IPE 200"
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.Equal(enumDialogStatus.eNext, dlg.Status)
        Assert.Equal("IPE 200", c.Section.Desc)
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.eProfil
        c.Graphics.Create(800, 600, objs)
        Assert.Equal("IPE 200", objs.Last.text)
    End Sub

    ''' <summary>
    ''' Indata > Snittkrafter: the grid shows the start force, an edited row becomes a force, and the
    ''' check is made again (frmMain.Modifierad), as after Indata > Material.
    ''' </summary>
    <Fact>
    Public Sub SnittkrafterGridSkriverSectionForce()
        Dim c As clsEc301 = Start()
        Dim dlg As New dlgSnittkrafter
        Visa(dlg, Sub()
                      Assert.Equal("-287,0", dlg.GridEdit(0, 0).FormattedValue.ToString())
                      dlg.GridEdit(0, 1).Value = "-50"
                      dlg.GridEdit(3, 1).Value = "12"
                      dlg.GridEdit(1, 0).Value = "60"
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.Equal(2, c.SectionForce.Antal)
        Assert.Equal(-50, c.SectionForce.items(1).NEd.num)
        Assert.Equal(12, c.SectionForce.items(1).VEd.num)
        Assert.Contains("Modifierad", Anrop(GetType(frmMain), "mnuIndata_Snittkrafter_Click"))
        c.CheckModifierad()
        ' MyEd 44 -> 60 kNm beside NEd -287 kN: 6.62 gives 1.07 in place of the start case's 0.92.
        Assert.True(GMax("") > 0.95)
    End Sub

    ''' <summary>Dimensionera: dlgStalDim shows the governing equation; Rapport prints profile and check.</summary>
    <Fact>
    Public Sub DimensioneraOchRapport()
        Dim c As clsEc301 = Start()
        Dim dlg As New dlgStalDim With {.SteelProfile = c.Section}
        Visa(dlg, Sub()
                      Assert.Equal("6.62", dlg.gridResultat(5, 3).Value)
                      Assert.Equal("0,92", dlg.gridResultat(3, 3).Value)
                      dlg.OKButton.PerformClick()
                  End Sub)
        cyraDex.Doc.Dispose()
        c.Calculate.ReportType = enumReportType.eStalRapport
        c.Report()
        Dim sb As New Text.StringBuilder
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            For Each r In cyraDex.Doc.Sida(i)
                sb.AppendLine(r.Text)
            Next
        Next
        Dim s As String = sb.ToString()
        Assert.Contains("HEA 200", s)
        Assert.Contains("S355J2 EN 10025-2", s)
        Assert.Contains("6.62", s)
        Assert.Contains("Knäcklängder", s)
    End Sub

    ''' <summary>Brand: gas 20 + 345·log10(8t + 1), 842 °C at 30 min; the steel lags behind it.</summary>
    <Fact>
    Public Sub BrandkurvorForProfilen()
        Dim c As clsEc301 = Start()
        c.CheckModifierad()
        Assert.Equal(842, c.Fire.fireSteel4251.calctetag(1800), 0)
        Assert.Equal(211, c.Fire.fireSteel4251.AmV, 0)
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.eFireDiagram
        c.Graphics.Create(900, 600, objs)
        Dim fx As New List(Of Single), gas As New List(Of Single), stal As New List(Of Single)
        c.Fire.fireSteel4251.GetCoordsTetaG(fx, gas)
        c.Fire.fireSteel4251.GetCoordsTetaM(fx, stal)
        Assert.Equal(31, gas.Count)
        Assert.InRange(stal(30), 600, gas(30))
        Assert.Equal(3, objs.Where(Function(o) o.DiagramTyp = enumDiagramTyp.eas2 And o.Id > 0).Count)
    End Sub

    ''' <summary>Skruvförband: the defaults 8.8 M16 give Ft,Rd = 0.9·800·157 mm²/1.2 = 94 kN.</summary>
    <Fact>
    Public Sub SkruvforbandM16Kvalitet88()
        Start()
        Dim dlg As New dlgSkruvDim
        Visa(dlg, Sub() dlg.OK_Button.PerformClick())
        Assert.Contains("Ft,rd=" & Chr(9) & "94 kN", dlg.listResult.Items.Cast(Of String))
        Assert.Contains("As=" & Chr(9) & "157 mm2", dlg.listResult.Items.Cast(Of String))
        ' M10 (s = 16 mm): the head measures about 17.8 mm across its corners.
        dlg = New dlgSkruvDim
        Visa(dlg, Sub()
                      dlg.cmbSkruvDimension.SelectedIndex = 0
                      dlg.ValidateChildren()
                      dlg.OK_Button.PerformClick()
                  End Sub)
        Assert.Contains("s=" & Chr(9) & "18 mm", dlg.listResult.Items.Cast(Of String))
    End Sub

    ''' <summary>Bucklingsförhindrad gives class 1; a slender IPE web in compression is class 4 (effective area).</summary>
    <Fact>
    Public Sub TvarsnittsklassBucklingOchKlass4()
        Dim c As clsEc301 = Start()
        Dim sFormel As String = "", iKlass As Integer
        c.InputData.BuckForh.Value = True
        Kontroll(New clsSectionForce(-287, 44, 0, 0), sFormel, iKlass)
        Assert.Equal(1, iKlass)
        c.InputData.BuckForh.Value = False
        c.GetProfile(clsSteelProfileList.Instance.FindRecNr("IPE 300"))
        c.InputData.Lky.num = 0.1 : c.InputData.Lkz.num = 0.1
        Dim r() As Single = Kontroll(New clsSectionForce(-100, 0, 0, 0), sFormel, iKlass)
        Assert.Equal(4, iKlass)
        ' Web c/tw = 35.0 > 42ε: ρ = 0.937 takes 111 mm² off A = 5381 mm².
        Assert.Equal(5270 * 0.355, r(0), 0)
    End Sub

    ''' <summary>Tension uses A·fy (6.5); shear is logged with its VEd and VRd = Av·fy/√3.</summary>
    <Fact>
    Public Sub DragOchTvarkraft()
        Dim c As clsEc301 = Start()
        Dim sFormel As String = "", iKlass As Integer
        Dim r() As Single = Kontroll(New clsSectionForce(500, 0, 0, 300), sFormel, iKlass)
        Assert.Equal("6.5", sFormel)
        Assert.Equal(5383 * 0.355, r(0), 0)
        Dim VEd, VRd, utn As Single
        c.log.Ec_Log_V(1, VEd, VRd, utn, sFormel, "LOAD")
        Assert.Equal(300, VEd)
        Assert.Equal(370.6!, VRd, 0)
        Assert.Equal("6.17", sFormel)
    End Sub

    ''' <summary>All eight moment distributions are listed; a continuously braced flange removes lateral torsional buckling.</summary>
    <Fact>
    Public Sub MomentfordelningOchStagning()
        Dim c As clsEc301 = Start()
        Assert.Equal(8, c.InputData.MomentfordelningLista.Antal)
        Dim sFormel As String = "", iKlass As Integer
        Dim fri() As Single = Kontroll(New clsSectionForce(0, 100, 0, 0), sFormel, iKlass)
        c.InputData.MomentfordelningLista.Index = clsEc3_Analys.enumRandv_Mcr.eJamtutbredd_L_L
        Dim q() As Single = Kontroll(New clsSectionForce(0, 100, 0, 0), sFormel, iKlass)
        Assert.True(q(3) > fri(3))
        c.InputData.Stagad_Veka.Value = True
        c.InputData.Stagad_Kontinuerligt.Value = True
        Dim stagad() As Single = Kontroll(New clsSectionForce(0, 100, 0, 0), sFormel, iKlass)
        Assert.Equal(429.5 * 0.355, stagad(3), 0)
    End Sub
End Class
