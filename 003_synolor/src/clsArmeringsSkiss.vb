' Builds a DXF reinforcement sketch for the construction's current reinforcement. Draw picks a
' frame size from the length, then draws the section outline, the longitudinal bars and the
' stirrup groups, and finally the frame and info text. DrawGeometri must run before the two
' reinforcement methods, because it sets hmax, OkBalk and UkBalk, which place the bars above and
' below the outline. FilePath and writefile hand straight through to the one clsDxf instance,
' which is written out only when writefile is called.
Option Strict Off
Option Explicit On

Public Class clsArmeringsSkiss

    Private dxf As clsDxf
    Private hmax As Single
    ''' <summary>
    ''' Vertical baselines in drawing units set by DrawGeometri: OkBalk sits above the outline for
    ''' positive bars, UkBalk below it for negative bars and the stirrup dimension line.
    ''' </summary>
    Private OkBalk, UkBalk As Single

    Public Sub New()
        dxf = New clsDxf(False)
    End Sub


    Sub Draw()
        dxf.DefaultLineSetup = enumDXF_Layers.eDXF_Layer_Geometri

        ' Each test is strictly greater-than, so Lengd 60 gives the 100m frame and Lengd exactly
        ' 100 also gives the 100m frame.
        If (cyraDex.Construction.CurrentReinforcment.Lengd > 100) Then
            dxf.PapperSize = enumDXF_PappersFormat.eDXF_Modell_Ram_200m
        ElseIf (cyraDex.Construction.CurrentReinforcment.Lengd > 40) Then
            dxf.PapperSize = enumDXF_PappersFormat.eDXF_Modell_Ram_100m
        ElseIf (cyraDex.Construction.CurrentReinforcment.Lengd > 15) Then
            dxf.PapperSize = enumDXF_PappersFormat.eDXF_Modell_Ram_50m
        Else
            dxf.PapperSize = enumDXF_PappersFormat.eDXF_Modell_Ram_20m
        End If

        dxf.Skala = enumDXF_Skala.eDXF_1_50_Modellfil

        ' The origin is placed 10% in from the left edge and at half the paper height.
        dxf.PapperOffsetX = dxf.PapperSizeWidth * 0.1
        dxf.PapperOffsetY = dxf.PapperSizeHeight / 2

        dxf.IngenSkala = False
        dxf.AnvandSkala = True

        DrawGeometri()
        DrawLangsarmering()
        DrawTvararmering()

        ' Only the three model drawing steps above run with IngenSkala False; the frame and info
        ' text are drawn after it is switched to True.
        dxf.IngenSkala = True

        dxf.Layer = enumDXF_Layers.eDXF_Layer_Text

        dxf.DrawModellFrame()
        dxf.DrawInfoText()


    End Sub

    WriteOnly Property FilePath() As String
        Set(ByVal Value As String)
            dxf.FilePath = Value
        End Set
    End Property


    Private Sub DrawGeometri()
        Dim poly() As clsGeometri

        ' Room is made for NoOfSections+5 points but only NoOfSections+3 are filled; index carries
        ' the real count into DrawPolyLineGeom.
        ReDim poly(cyraDex.Construction.CurrentReinforcment.NoOfSections + 5)
        dxf.Layer = enumDXF_Layers.eDXF_Layer_Geometri

        Dim index As Short = 0

        'Start in corner
        poly(index) = New clsGeometri
        poly(index).x = 0
        poly(index).z = 0
        index = index + 1
        hmax = 0
        For i As Short = 0 To cyraDex.Construction.CurrentReinforcment.NoOfSections - 1
            cyraDex.Construction.Geometry.path.Load(i)
            poly(index) = New clsGeometri
            poly(index).x = cyraDex.Construction.Geometry.path.scrd.nummm
            ' The depth is negated so the section hangs below the z=0 top edge, while hmax keeps
            ' the unnegated value in the unit of num.
            poly(index).z = -cyraDex.Construction.Geometry.path.hok.nummm
            hmax = Max(hmax, cyraDex.Construction.Geometry.path.hok.num)
            index = index + 1
        Next

        'end in corner
        poly(index) = New clsGeometri
        poly(index).x = cyraDex.Construction.CurrentReinforcment.Lengd * 1000
        poly(index).z = 0
        index = index + 1
        ' Repeating the start point closes the outline.
        poly(index) = New clsGeometri
        poly(index).x = 0
        poly(index).z = 0
        index = index + 1

        dxf.DrawPolyLineGeom(poly, index)

        OkBalk = 500
        ' Example: hmax 1.2 gives UkBalk = -1200 - 500 = -1700, 500 below the deepest point,
        ' mirroring OkBalk 500 above the top.
        UkBalk = -hmax * 1000 - 500

    End Sub


    Private Sub DrawLangsarmering()
        'Draw alla ArmeringsStänger
        Dim BendingIndex As New List(Of Integer)
        Dim PosAsOk As New List(Of Single)
        Dim PosBeg As New List(Of Single)
        Dim PosEnd As New List(Of Single)
        Dim Diameter As New List(Of Single)
        Dim ArmStang(2) As clsGeometri
        Dim PositivMax, NegativMax As Single
        Dim PositivArmering, NegativArmering As Single
        Dim ArmX1, ArmX2 As Single
        Dim Skala As Single
        Dim txt As String = ""

        'Get list
        'BendingIndex     index for AsBending-item
        'PosAsOk          Pos. As-ok in mm
        'PosBeg           Start-pos as x1
        'PosEnd           Slut-pos as x2
        'Diameter         diameter in m
        cyraDex.Construction.CurrentReinforcment.AsBending.GetBendingList(BendingIndex, PosAsOk, PosBeg, PosEnd, Diameter)

        PositivArmering = 1000000
        NegativArmering = 1000000
        For i As Short = 0 To PosAsOk.Count - 1
            If PosAsOk(i) > 0 Then
                PositivArmering = Min(PosAsOk(i), PositivArmering)
                PositivMax = Max(PosAsOk(i), PositivMax)
            Else
                NegativArmering = Min(Math.Abs(PosAsOk(i)), NegativArmering)
                NegativMax = Max(Math.Abs(PosAsOk(i)), NegativMax)
            End If
        Next
        ' Example: positive values 2 and 4, negative -3 give Skala = Max(250, 166.7) = 250, then
        ' PositivArmering = 4/2*250 = 500 and NegativArmering = 3/3*250 = 250.
        Skala = Max(500 / PositivArmering, 500 / NegativArmering)
        PositivArmering = PositivMax / PositivArmering * Skala
        NegativArmering = NegativMax / NegativArmering * Skala

        For i As Short = 0 To PosAsOk.Count - 1
            If PosAsOk(i) > 0 Then
                ' With the figures above, a bar of 2 lands at z = 2*500 + 500 = 1500 and one of 4
                ' at 2500; a bar of -3 lands at -750 + UkBalk.
                Skala = PosAsOk(i) * PositivArmering + OkBalk
            Else
                Skala = PosAsOk(i) * NegativArmering + UkBalk
            End If

            ArmX1 = PosBeg(i) * 1000
            ArmX2 = PosEnd(i) * 1000

            ArmStang(0) = New clsGeometri()
            ArmStang(0).x = ArmX1
            ArmStang(0).z = Skala

            ArmStang(1) = New clsGeometri()
            ArmStang(1).x = ArmX2
            ArmStang(1).z = Skala

            dxf.Layer = enumDXF_Layers.eDXF_Layer_Armering
            dxf.DrawPolyLineGeom(ArmStang, 2)

            'TEXT
            If cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.eplatta Or
                cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.eI_tvarsnitt_delta Then
                ' %%C is the DXF text code for the diameter sign; the two orders put the diameter
                ' or the bending index first depending on section type.
                txt = "%%C" & (Diameter(i) * 1000).ToString("#")
                txt = txt & "s" & BendingIndex(i).ToString("#")
            Else
                txt = BendingIndex(i).ToString("#") & "%%C"
                txt = txt & (Diameter(i) * 1000).ToString("#")
            End If

            dxf.Layer = enumDXF_Layers.eDXF_Layer_Text
            dxf.Text.Init()
            dxf.Text.Horizontal = enumHorizontalDxfText.eDxf_Center
            dxf.Text.Vertical = enumVerticalDxfText.eDxf_Bottom
            dxf.Text.Size = enumTextSizeDxfText.eDxf_5mm
            ' The label is centred on the bar and bottom-aligned on its height, so it sits just
            ' above the line.
            dxf.Text.x = (ArmX1 + ArmX2) / 2
            dxf.Text.y = Skala

            dxf.DrawText = txt

        Next


    End Sub

    Private Sub DrawTvararmering()
        'Draw alla stigbygelgrupper
        Dim scrdBeg, srcdEnd As Single
        Dim txt As String = ""

        dxf.Layer = enumDXF_Layers.eDXF_Layer_Kaplista

        With cyraDex.Construction.CurrentReinforcment 'rebar


            For i As Short = 0 To .AsShear.Data.count() - 1
                .AsShear.Data.Load(i)
                scrdBeg = .AsShear.Data.xBeg.nummm
                srcdEnd = .AsShear.Data.xEnd.nummm
                txt = "%%C" & (.AsShear.Data.Diameter.num * 1000).ToString("0")
                ' A whole number of legs prints without decimals (2 gives "2s"), otherwise with
                ' one decimal (1.5 gives "1.5s").
                If .AsShear.Data.AntalSkar.num = Math.Round(.AsShear.Data.AntalSkar.num, 0) Then
                    txt = txt & " " & .AsShear.Data.AntalSkar.num.ToString("0") & "s"
                Else
                    txt = txt & " " & .AsShear.Data.AntalSkar.num.ToString("0.0") & "s"
                End If
                txt = txt & .AsShear.Data.Delning.ToString("0")
                dxf.Mattlinje.TextPlacering = enumHorizontalDxfText.eDxf_Center
                dxf.Mattlinje.TextSize = enumTextSizeDxfText.eDxf_3_5mm
                dxf.Mattlinje.x1 = scrdBeg
                dxf.Mattlinje.x2 = srcdEnd
                dxf.Mattlinje.y1 = -8000 + UkBalk
                dxf.Mattlinje.y2 = -8000 + UkBalk
                dxf.Mattlinje.text = txt
                dxf.MattLinjeDraw()
            Next
        End With

    End Sub

    ''' <summary>
    ''' Writes whatever Draw has put into the clsDxf instance, to the path set through FilePath.
    ''' </summary>
    Public Sub writefile()
        dxf.writefile()
    End Sub

End Class
