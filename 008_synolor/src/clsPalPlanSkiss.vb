' Draws a plan view of all piles to a DXF drawing: each pile's outline and number at its position,
' the construction's bounding rectangle, and a cross at the origin. Draw sets paper, scale and
' layer options, runs DrawGeometri, then changes the scaling flags before drawing the frame and
' info text. FilePath and writefile pass the path and the write on to the clsDxf instance. All
' outlines reuse one eleven-slot point array, with the count of points used passed to
' DrawPolyLineGeom.
Option Strict Off
Option Explicit On

Public Class clsPalPlanSkiss
    Private dxf As New clsDxf(False)

    Public Sub Draw()
        dxf.DefaultLineSetup = enumDXF_Layers.eDXF_Layer_Geometri
        dxf.PapperSize = enumDXF_PappersFormat.eDXF_Modell_Ram_20m
        dxf.Skala = enumDXF_Skala.eDXF_1_50_Modellfil
        dxf.PapperOffsetX = dxf.PapperSizeWidth / 2
        dxf.PapperOffsetY = dxf.PapperSizeHeight / 2
        dxf.IngenSkala = False
        dxf.AnvandSkala = True
        DrawGeometri()
        ' The scaling flags change only after DrawGeometri, so the geometry is drawn under
        ' different settings from the frame and info text.
        dxf.IngenSkala = True

        dxf.DrawModellFrame()
        dxf.DrawInfoText()

    End Sub

    Public WriteOnly Property FilePath() As String
        Set(ByVal Value As String)
            dxf.FilePath = Value
        End Set
    End Property

    Private Sub DrawGeometri()
        ' There are eleven slots (0 to 10); a sloped pile uses nine and the construction outline
        ' five.
        Dim Geom(10) As clsGeometri
        Dim TrnKrd As New clsTrnKrd
        Dim iee As Short
        Dim lngData As Integer
        Dim dx As Single
        Dim dy As Single
        Dim x0 As Single
        Dim y0 As Single

        'Instansiering
        For iee = 0 To 10
            Geom(iee) = New clsGeometri
        Next

        Dim typ As PalTyper
        For Each PalData As clsPale In clsPalFile.List
            Dim PalTypData As clsPalData
            Try
                ' A pile whose Key has no matching entry in clsPalDataFile.List, so that the
                ' lookup throws, is skipped and not drawn.
                PalTypData = clsPalDataFile.List(PalData.Key.num)
            Catch e As Exception
                Continue For
            End Try

            'Välj typ av
            typ = PalTypData.GetTyp()

            'Beräkna konturen

            Select Case typ
                Case PalTyper.Rektangular
                    dx = PalTypData.BX.num / 2
                    dy = PalTypData.BY.num / 2
                Case PalTyper.Cirkular
                    ' Circular piles use BX for both halves, so their outline is a square of side
                    ' BX; the Generell type uses a fixed half size of 0.1.
                    dx = PalTypData.BX.num / 2
                    dy = PalTypData.BX.num / 2
                Case PalTyper.Generell
                    dx = 0.1
                    dy = 0.1
            End Select
            ' Half sizes are multiplied by 1000, the same factor the construction outline below
            ' applies; for example, BX = 0.4 gives dx = 200.
            dx *= 1000
            dy *= 1000

            iee = 0
            ' A vertical pile is a closed rectangle of five points, with the last point repeating
            ' the first.
            If PalData.Lutning.num = 0 Then 'Vertikal
                Geom(iee).x = -dx
                Geom(iee).z = -dy
                iee += 1
                Geom(iee).x = -dx
                Geom(iee).z = +dy
                iee += 1
                Geom(iee).x = +dx
                Geom(iee).z = +dy
                iee += 1
                Geom(iee).x = +dx
                Geom(iee).z = -dy
                iee += 1
                Geom(iee).x = -dx
                Geom(iee).z = -dy
                iee += 1
            Else 'Lutande
                'med en krd. i origo
                Geom(iee).x = -dx
                Geom(iee).z = -dy
                iee += 1
                Geom(iee).x = -dx
                Geom(iee).z = +dy
                iee += 1
                Geom(iee).x = +dx
                Geom(iee).z = +dy
                iee += 1
                Geom(iee).x = +dx
                Geom(iee).z = -dy
                iee += 1
                Geom(iee).x = -dx
                Geom(iee).z = -dy
                iee += 1
                'Tyngdpunkten i plan
                Geom(iee).bStart = True
                Geom(iee).x = +dx
                Geom(iee).z = +dy
                iee += 1
                Geom(iee).x = +2 * dx
                Geom(iee).z = +dy
                iee += 1
                Geom(iee).bStart = True
                Geom(iee).x = +dx
                Geom(iee).z = -dy
                iee += 1
                Geom(iee).x = +2 * dx
                Geom(iee).z = -dy
                iee += 1

                'Svänger runt tyngdpunkt
                TrnKrd.TrnMatGrad(-PalData.Alpha.num)
                For lngData = 0 To iee - 1
                    x0 = Geom(lngData).x
                    y0 = Geom(lngData).z
                    TrnKrd.fTrnKrdLG(x0, y0)
                    Geom(lngData).x = x0
                    Geom(lngData).z = y0
                Next
            End If

            'Flytta till pålens läge
            For lngData = 0 To iee - 1
                Geom(lngData).x += PalData.xcrd.nummm
                ' y is subtracted, so plan y maps to negative z in the drawing, matching the label
                ' position below.
                Geom(lngData).z -= PalData.ycrd.nummm
            Next lngData

            dxf.Layer = enumDXF_Layers.eDXF_Layer_Geometri
            dxf.DrawPolyLineGeom(Geom, iee)

            dxf.Layer = enumDXF_Layers.eDXF_Layer_Text
            dxf.Text.Init()
            dxf.Text.Horizontal = enumHorizontalDxfText.eDxf_Center
            dxf.Text.Vertical = enumVerticalDxfText.eDxf_Middle
            dxf.Text.Size = enumTextSizeDxfText.eDxf_3_5mm
            dxf.Text.x = PalData.xcrd.nummm
            dxf.Text.y = -PalData.ycrd.nummm
            ' Labels show Id + 1, giving 1-based pile numbers.
            dxf.DrawText = (PalData.Id + 1).ToString("0")
        Next PalData

        iee = 0
        ' In the construction rectangle, x_vanster extends to negative x and y_nere to negative z,
        ' all scaled by 1000, and the first corner is repeated to close it.
        Geom(iee).x = -basCyraDex.cyraDex.Construction.x_vanster.num * 1000
        Geom(iee).z = +basCyraDex.cyraDex.Construction.y_uppe.num * 1000
        iee += 1
        Geom(iee).x = +basCyraDex.cyraDex.Construction.x_hoger.num * 1000
        Geom(iee).z = +basCyraDex.cyraDex.Construction.y_uppe.num * 1000
        iee += 1
        Geom(iee).x = +basCyraDex.cyraDex.Construction.x_hoger.num * 1000
        Geom(iee).z = -basCyraDex.cyraDex.Construction.y_nere.num * 1000
        iee += 1
        Geom(iee).x = -basCyraDex.cyraDex.Construction.x_vanster.num * 1000
        Geom(iee).z = -basCyraDex.cyraDex.Construction.y_nere.num * 1000
        iee += 1
        Geom(iee).x = -basCyraDex.cyraDex.Construction.x_vanster.num * 1000
        Geom(iee).z = +basCyraDex.cyraDex.Construction.y_uppe.num * 1000
        iee += 1

        dxf.Layer = enumDXF_Layers.eDXF_Layer_Geometri
        dxf.DrawPolyLineGeom(Geom, iee)

        'Origo
        iee = 0
        Geom(iee).x = 0
        Geom(iee).z = 500
        iee += 1
        Geom(iee).x = 0
        Geom(iee).z = -500
        iee += 1
        Geom(iee).bStart = True
        Geom(iee).x = -500
        Geom(iee).z = 0
        iee += 1
        Geom(iee).x = +500
        Geom(iee).z = 0
        iee += 1

        dxf.Layer = enumDXF_Layers.eDXF_Layer_Text
        dxf.DrawPolyLineGeom(Geom, iee)
    End Sub
    Public Sub writefile()
        dxf.writefile()
    End Sub
End Class
