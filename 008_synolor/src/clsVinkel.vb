' Draws an angle mark into a clsDxf. An arc of radius 10·Niva runs around (x0, y0) from alpha1 to
' alpha2 degrees, and the difference is written with one decimal at the arc's middle angle. A
' small circle drawn beside the number serves as the degree sign.
Option Explicit On
Imports System.Math
Public Class clsVinkel
    Public Property x0 As Single
    Public Property y0 As Single
    Public Property alpha1 As Single
    Public Property alpha2 As Single
    Public Property Niva As Integer = 1
    Public Property TextPlacering As enumHorizontalDxfText = enumHorizontalDxfText.eDxf_Center
    Public Property TextSize As enumTextSizeDxfText = enumTextSizeDxfText.eDxf_3_5mm
    Public Property Text As String = Nothing


    Public Sub Draw(ByVal dxf As clsDxf)
        Dim rad As Single

        ' Niva 1 gives radius 10 and Niva 2 gives radius 20, in the units DrawArc uses.
        rad = Niva * 10

        dxf.DrawArc(x0, y0, rad, alpha1, alpha2)
        'LängdMått
        Dim x, y As Single
        ' The text anchor is the arc's mid-angle point; with alpha1 0, alpha2 90 and Niva 1 it is
        ' at 45°, about (7.07, 7.07) from the centre.
        x = x0 + rad * Cos((alpha1 + alpha2) / 2 * PI / 180)
        y = y0 + rad * Sin((alpha1 + alpha2) / 2 * PI / 180)

        dxf.Text.Init()
        dxf.Text.x = x
        dxf.Text.y = y

        dxf.Text.Size = TextSize
        ' For alpha1 30 and alpha2 75 this gives "45.0"; a reversed pair gives a negative value.
        Dim s As String = (alpha2 - alpha1).ToString("0.0")
        Dim Sant As Integer = s.Length
        ' On the left of the centre, the text is right-aligned so it extends away from the arc,
        ' and the circle sits at the anchor. Otherwise the text is left-aligned and the circle
        ' follows the text width. In both cases the circle is raised 0.7 text heights and has a
        ' radius of 0.15 text heights.
        If x < x0 Then
            dxf.Text.Horizontal = enumHorizontalDxfText.eDxf_Right
            dxf.DrawCircle(x, y + 0.7 * dxf.Text.dytext, 0.15 * dxf.Text.dytext)
        Else
            dxf.Text.Horizontal = enumHorizontalDxfText.eDxf_Left
            dxf.DrawCircle(x + dxf.Text.GetTextLengd(s.Length), y + 0.7 * dxf.Text.dytext, 0.15 * dxf.Text.dytext)
        End If

        dxf.DrawText = s

    End Sub
End Class
