' Describes one dimension line between (x1, y1) and (x2, y2) and draws it into a clsDxf. Draw
' converts the end points to drawing coordinates and builds a clsTrnKrd rotation from the line's
' direction. Offsets are written along and across the line, and fTrnKrdLG turns them into drawing
' offsets in place; they are then scaled by dxf.Modellskala. The level Niva pushes everything 10
' units further out for each level. IngenSkala is switched on while these already-transformed
' coordinates are drawn and off only for the text-fit test, and LineThicknes_Halv is switched on
' for the whole drawing and then reset.
Option Strict Off
Option Explicit On
Imports System.Math
Public Class clsMattLinje
    Private mx1 As Single
    Private my1 As Single
    Private mx2 As Single
    Private my2 As Single
    Private mNiva As Short
    ''' <summary>
    ''' Starts as centred text, set in Class_Initialize_Renamed; the adjust modes are resolved to a
    ''' fixed placement by Draw and written back here.
    ''' </summary>
    Private mTextPlacering As enumHorizontalDxfText
    Private mTextSize As enumTextSizeDxfText
    Private mText As String

    Private Sub Class_Initialize_Renamed()
        mTextPlacering = enumHorizontalDxfText.eDxf_Center
        mTextSize = enumTextSizeDxfText.eDxf_3_5mm

        ' Nothing means Draw writes the measured length instead.
        mText = Nothing
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    Public Property x1 As Single
        Get
            x1 = mx1
        End Get

        Set(value As Single)
            mx1 = value
        End Set
    End Property

    Public Property y1 As Single
        Get
            y1 = my1
        End Get
        Set(value As Single)
            my1 = value
        End Set
    End Property

    Public Property x2 As Single
        Get
            x2 = mx2
        End Get

        Set(value As Single)
            mx2 = value
        End Set
    End Property

    Public Property y2 As Single
        Get
            y2 = my2
        End Get
        Set(value As Single)
            my2 = value
        End Set
    End Property

    Public Property Niva As Short
        Get
            Niva = mNiva
        End Get

        Set(value As Short)
            mNiva = value
        End Set
    End Property
    ''' <summary>
    ''' Level 0 gives 10 and level 2 gives 30, the same distance Draw uses for the dimension line
    ''' before scaling by Modellskala.
    ''' </summary>
    Public ReadOnly Property Nivamm As Short
        Get
            Nivamm = mNiva * 10 + 10
        End Get
    End Property

    ''' <summary>
    ''' Removes leading spaces only; the value can be set but not read, and only Draw uses it.
    ''' </summary>
    Public WriteOnly Property Text As String
        Set(value As String)
            mText = LTrim(value)
        End Set
    End Property
    Public Property TextPlacering As enumHorizontalDxfText
        Get
            TextPlacering = mTextPlacering
        End Get
        Set(value As enumHorizontalDxfText)
            mTextPlacering = value
        End Set
    End Property

    Public Property TextSize As enumTextSizeDxfText
        Get
            TextSize = mTextSize
        End Get
        Set(value As enumTextSizeDxfText)
            mTextSize = value
        End Set
    End Property

    ''' <summary>
    ''' Atan keeps the result between -90 and 90 degrees, so text never reads upside down:
    ''' (0,0)-(10,10) gives 45, (10,0)-(0,10) gives -45, and a vertical line gives 90.
    ''' </summary>
    Public ReadOnly Property Angle As Single
        Get
            If Abs(mx2 - mx1) < 0.00001 Then
                Angle = 90
            Else
                Angle = System.Math.Atan((my2 - my1) / (mx2 - mx1)) * 180 / System.Math.PI
            End If
        End Get
    End Property

    Public Sub Draw(ByVal dxf As clsDxf)
        Dim x(1) As Single
        Dim y(1) As Single
        Dim dx As Single
        Dim dy As Single
        Dim dml As Short
        Dim txtLangd As String = Nothing
        Dim trn As New clsTrnKrd
        Dim xt1, yt1, xt2, yt2 As Single

        ' Lines of length 1 or less produce no output at all.
        If System.Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) > 1 Then
            dxf.LineThicknes_Halv = True
            xt1 = dxf.xtrans(Me.x1)
            yt1 = dxf.ytrans(Me.y1)
            xt2 = dxf.xtrans(Me.x2)
            yt2 = dxf.ytrans(Me.y2)

            ' The transformed points xt1..yt2 are already in drawing space when they are passed to
            ' DrawLine with this flag set.
            dxf.IngenSkala = True
            ' Builds the rotation from the line's direction vector, so local dy is perpendicular
            ' to the line and dx runs along it.
            trn.TrnMat((Me.x2 - Me.x1), (Me.y2 - Me.y1))

            ' Perpendicular distance of the dimension line: level 0 gives -10·Modellskala and
            ' level 1 gives -20·Modellskala.
            dml = -(10 + 10 * Niva) * dxf.Modellskala

            dx = 0
            ' The extension line runs from -10·Niva to -10·Niva-12, so it passes the dimension
            ' line by 2; at Niva 1 it runs from -10 to -22, and the dimension line is at -20.
            dy = -10 * Niva * dxf.Modellskala
            trn.fTrnKrdLG(dx, dy)

            x(0) = xt1 + dx
            y(0) = yt1 + dy

            dx = 0
            dy = -10 * Niva * dxf.Modellskala - 12 * dxf.Modellskala
            trn.fTrnKrdLG(dx, dy)

            x(1) = xt1 + dx
            y(1) = yt1 + dy
            dxf.DrawLine(x(0), y(0), x(1), y(1))


            dx = 0
            dy = dml
            trn.fTrnKrdLG(dx, dy)
            ' The tick is the diagonal of a 4×4 square centred on the dimension-line point. It is
            ' offset in drawing x/y, not rotated, so it always slopes at 45° on the drawing.
            x(0) = xt1 + dx - 2 * dxf.Modellskala
            y(0) = yt1 + dy - 2 * dxf.Modellskala
            x(1) = x(0) + 4 * dxf.Modellskala
            y(1) = y(0) + 4 * dxf.Modellskala
            dxf.DrawLine(x(0), y(0), x(1), y(1))

            dx = 0
            dy = -10 * Niva * dxf.Modellskala
            trn.fTrnKrdLG(dx, dy)

            ' The same extension line and tick are drawn for the second end point.
            x(0) = xt2 + dx
            y(0) = yt2 + dy

            dx = 0
            dy = -10 * Niva * dxf.Modellskala - 12 * dxf.Modellskala
            trn.fTrnKrdLG(dx, dy)

            x(1) = xt2 + dx
            y(1) = yt2 + dy
            dxf.DrawLine(x(0), y(0), x(1), y(1))


            dx = 0
            dy = dml
            trn.fTrnKrdLG(dx, dy)
            x(0) = xt2 + dx - 2 * dxf.Modellskala
            y(0) = yt2 + dy - 2 * dxf.Modellskala
            x(1) = x(0) + 4 * dxf.Modellskala
            y(1) = y(0) + 4 * dxf.Modellskala
            dxf.DrawLine(x(0), y(0), x(1), y(1))

            'LängdMått
            dx = 0
            ' Dimension-line end points; Left or Right placement may lengthen them before the line
            ' is drawn.
            dy = dml
            trn.fTrnKrdLG(dx, dy)
            x(0) = xt1 + dx
            y(0) = yt1 + dy
            x(1) = xt2 + dx
            y(1) = yt2 + dy

            dxf.Text.Size = TextSize

            If mText <> Nothing Then
                txtLangd = mText
            Else
                ' Rounded to whole units, so a length of 1234.6 is written as "1235".
                txtLangd = System.Math.Round(System.Math.Sqrt((x2 - x1) ^ 2 + (y1 - y2) ^ 2), 0).ToString("0")
            End If

            ' The fit test compares the text width (one extra character) with the horizontal span
            ' scaled by GeometriSkala. If the text fits, the adjust mode becomes Center; if not,
            ' it moves outside to Left or Right. The result is saved in the property.
            dxf.IngenSkala = False
            Select Case TextPlacering
                Case enumHorizontalDxfText.eDxf_Adjust_Left
                    If dxf.Text.GetTextLengd(Len(txtLangd) + 1) < Abs(x2 - x1) * dxf.GeometriSkala Then
                        TextPlacering = enumHorizontalDxfText.eDxf_Center
                    Else
                        TextPlacering = enumHorizontalDxfText.eDxf_Left
                    End If
                Case enumHorizontalDxfText.eDxf_Adjust_Right
                    If dxf.Text.GetTextLengd(Len(txtLangd) + 1) < Abs(x2 - x1) * dxf.GeometriSkala Then
                        TextPlacering = enumHorizontalDxfText.eDxf_Center
                    Else
                        TextPlacering = enumHorizontalDxfText.eDxf_Right
                    End If
            End Select

            dxf.IngenSkala = True

            Dim ldx As Single

            ' The gap between the line and the text is 30% of the text size.
            ldx = dxf.Text.GetSize * 0.3
            Select Case TextPlacering
                Case enumHorizontalDxfText.eDxf_Left
                    ' The dimension line is lengthened left by the text width so the text outside
                    ' the left end sits over it.
                    x(0) = x(0) - dxf.Text.GetTextLengd(Len(txtLangd) + 1)
                    dxf.Text.x = xt1 - dxf.Text.GetTextLengd(Len(txtLangd) + 1)
                    dxf.Text.y = yt1 + dml + ldx
                Case enumHorizontalDxfText.eDxf_Center
                    ' Centred text is shifted half its width along the line and placed above or
                    ' below it; the offset is rotated and then added to the midpoint of the two
                    ' transformed ends.
                    If TxtAdddx() Then
                        dx = dxf.Text.GetTextLengd(Len(txtLangd)) / 2
                    Else
                        dx = -dxf.Text.GetTextLengd(Len(txtLangd)) / 2
                    End If

                    If Utsida() Then
                        dy = dml + ldx
                    Else
                        dy = dml - ldx
                    End If
                    trn.fTrnKrdLG(dx, dy)
                    dxf.Text.x = (xt1 + xt2) / 2 + dx
                    dxf.Text.y = (yt1 + yt2) / 2 + dy
                Case enumHorizontalDxfText.eDxf_Right
                    ' Mirror of Left: the line is extended past the right end and the text starts
                    ' one character width beyond xt2.
                    x(1) = x(1) + dxf.Text.GetTextLengd(Len(txtLangd) + 1)
                    dxf.Text.x = xt2 + dxf.Text.GetTextLengd(1)
                    dxf.Text.y = yt2 + dml + ldx
            End Select
            ' The text is rotated to the line's angle, then the angle is reset to 0 so later text
            ' drawn by this dxf is not rotated.
            dxf.Text.Angle = Angle
            dxf.Text.Horizontal = enumHorizontalDxfText.eDxf_Left

            dxf.DrawText = txtLangd
            dxf.Text.Angle = 0

            ' Drawn last because the Left and Right cases may have moved x(0) or x(1).
            dxf.DrawLine(x(0), y(0), x(1), y(1))
            dxf.IngenSkala = False


            dxf.LineThicknes_Halv = False
        End If
    End Sub
    ''' <summary>
    ''' For a near-vertical line (|dx| &lt; 0.1) this is True when it goes upward; otherwise it is
    ''' True when it runs left to right. Draw uses it to put centred text on the +ldx or the -ldx
    ''' side.
    ''' </summary>
    Private Function Utsida() As Boolean
        If Abs(x1 - x2) < 0.1F Then
            Utsida = y2 > y1
        ElseIf x2 > x1 Then
            Utsida = True
        Else
            Utsida = False
        End If
    End Function
    ''' <summary>
    ''' Gives the sign of the half-width shift of centred text: True for lines drawn downward or
    ''' toward smaller x.
    ''' </summary>
    Private Function TxtAdddx() As Boolean
        If Abs(x1 - x2) < 0.1F Then
            TxtAdddx = y2 < y1 'Nedåt
        ElseIf Abs(y1 - y2) < 0.1F Then
            TxtAdddx = x2 < x1            'Åt vänster
        Else            '45o lutande med x2 < x1 
            TxtAdddx = x2 < x1            'Åt vänster
        End If
    End Function
End Class
