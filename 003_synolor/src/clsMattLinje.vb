' Holds one dimension line between two model points and draws it into a clsDxf. A level value sets
' how far the line is offset from the measured points. Draw converts both end points with
' dxf.xtrans/ytrans and turns fixed offsets into the line's own direction with a clsTrnKrd. It
' then emits two extension lines, two slanted ticks, a text and the dimension line itself. The
' text is the string given through text, or the rounded length when that is empty. Draw changes
' LineThicknes_Halv, IngenSkala and Text settings on the clsDxf and resets some of them before it
' returns.
Option Strict On
Option Explicit On
Imports System.Math

Public Class clsMattLinje
  Dim mx1 As Single
  Dim my1 As Single
  Dim mx2 As Single
  Dim my2 As Single
  Dim mNiva As Short
  Dim mTextPlacering As enumHorizontalDxfText
  Dim mTextSize As enumTextSizeDxfText
  Dim mText As String

  Private Sub Class_Initialize_Renamed()
    mTextPlacering = enumHorizontalDxfText.eDxf_Center
    mTextSize = enumTextSizeDxfText.eDxf_3_5mm
    mText = vbNullString
  End Sub

  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub
  Public Property x1() As Single
    Get
      x1 = mx1
    End Get
    Set(ByVal Value As Single)
      mx1 = Value
    End Set
  End Property
  Public Property y1() As Single
    Get
      y1 = my1
    End Get
    Set(ByVal Value As Single)
      my1 = Value
    End Set
  End Property
  Public Property x2() As Single
    Get
      x2 = mx2
    End Get
    Set(ByVal Value As Single)
      mx2 = Value
    End Set
  End Property
  Public Property y2() As Single
    Get
      y2 = my2
    End Get
    Set(ByVal Value As Single)
      my2 = Value
    End Set
  End Property
  Public Property Niva() As Short
    Get
      Niva = mNiva
    End Get
    Set(ByVal Value As Short)
      mNiva = Value
    End Set
  End Property
  ReadOnly Property Nivamm() As Short
    Get
      ' Each level step adds 10, so Niva 0 gives 10 and Niva 2 gives 30, matching the 10 + 10 *
      ' Niva spacing Draw uses for the dimension line.
      Nivamm = CShort(mNiva * 10 + 10)
    End Get
  End Property
  WriteOnly Property text() As String
    Set(ByVal Value As String)
      ' Leading blanks are dropped, so an all-blank value ends up empty and Draw falls back to
      ' printing the computed length.
      mText = LTrim(Value)
    End Set
  End Property
  Public Property TextPlacering() As enumHorizontalDxfText
    Get
      TextPlacering = mTextPlacering
    End Get
    Set(ByVal Value As enumHorizontalDxfText)
      mTextPlacering = Value
    End Set
  End Property
  Public Property TextSize() As enumTextSizeDxfText
    Get
      TextSize = mTextSize
    End Get
    Set(ByVal Value As enumTextSizeDxfText)
      mTextSize = Value
    End Set
  End Property
  ReadOnly Property Angle() As Short
    Get
      ' A near-zero x difference is treated as vertical so the slope below never divides by zero.
      If Abs(mx2 - mx1) < 0.00001 Then
        Angle = 90
      Else
        ' Atan of the slope gives a result in -90..90 degrees, rounded to a Short. For example
        ' dx=10, dy=10 gives 45, and dx=-10, dy=10 gives -45.
        Angle = CShort((Atan((my2 - my1) / (mx2 - mx1)) * 180 / System.Math.PI))
      End If
    End Get
  End Property
  Public Sub Draw(ByVal dxf As clsDxf)
    'Draw array with point to make up hatch
    Dim Ax(1) As Single
    Dim Ay(1) As Single
    Dim kx, ky As Single
    Dim underSize As Short
    Dim HStr As String = ""
    Dim LMatT As New clsTrnKrd
    ' Lines of model length 1 or less produce no output at all.
    If Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2) <= 1 Then
      Exit Sub
    End If
    dxf.LineThicknes_Halv = True
    Dim x1g As Single = CSng(dxf.xtrans(x1))
    Dim y1g As Single = CSng(dxf.ytrans(y1))
    Dim x2g As Single = CSng(dxf.xtrans(x2))
    Dim y2g As Single = CSng(dxf.ytrans(y2))
    ' Skala
    dxf.IngenSkala = True
    ' The transform is built from the line's direction vector. Each (kx, ky) offset below is
    ' written across and along the line and passed through fTrnKrdLG before it is added to a
    ' converted end point.
    LMatT.TrnMat(x2 - x1, y2 - y1)
    ' With Niva=1 and Modellskala=1, underSize is -20, so the dimension line lies 20 drawing units
    ' to the negative local-y side of the measured points.
    underSize = CShort(-(10 + 10 * Niva) * dxf.Modellskala)
    kx = 0
    ' The extension line runs from local y -10*Niva to 12 units beyond it, for example -10 to -22
    ' when Niva=1, so it passes the dimension line at -20.
    ky = -10 * Niva * dxf.Modellskala
    LMatT.fTrnKrdLG(kx, ky)
    Ax(0) = x1g + kx
    Ay(0) = y1g + ky
    kx = 0
    ky = -10 * Niva * dxf.Modellskala - 12 * dxf.Modellskala
    LMatT.fTrnKrdLG(kx, ky)
    Ax(1) = x1g + kx
    Ay(1) = y1g + ky
    dxf.DrawLine(Ax(0), Ay(0), Ax(1), Ay(1), 1)
    kx = 0
    ky = underSize
    LMatT.fTrnKrdLG(kx, ky)
    ' The tick is a 4 by 4 diagonal centred where the dimension line meets the extension line. The
    ' ±2 offsets are added after the rotation, so the tick keeps the same drawing slant whatever
    ' the line direction.
    Ax(0) = x1g + kx - 2 * dxf.Modellskala
    Ay(0) = y1g + ky - 2 * dxf.Modellskala
    Ax(1) = Ax(0) + 4 * dxf.Modellskala
    Ay(1) = Ay(0) + 4 * dxf.Modellskala
    dxf.DrawLine(Ax(0), Ay(0), Ax(1), Ay(1), 1)
    kx = 0
    ky = -10 * Niva * dxf.Modellskala
    LMatT.fTrnKrdLG(kx, ky)
    ' Same extension line and tick as above, now at the second point.
    Ax(0) = x2g + kx
    Ay(0) = y2g + ky
    kx = 0
    ky = -10 * Niva * dxf.Modellskala - 12 * dxf.Modellskala
    LMatT.fTrnKrdLG(kx, ky)
    Ax(1) = x2g + kx
    Ay(1) = y2g + ky
    dxf.DrawLine(Ax(0), Ay(0), Ax(1), Ay(1), 1)
    kx = 0
    ky = underSize
    LMatT.fTrnKrdLG(kx, ky)
    Ax(0) = x2g + kx - 2 * dxf.Modellskala
    Ay(0) = y2g + ky - 2 * dxf.Modellskala
    Ax(1) = Ax(0) + 4 * dxf.Modellskala
    Ay(1) = Ay(0) + 4 * dxf.Modellskala
    dxf.DrawLine(Ax(0), Ay(0), Ax(1), Ay(1), 1)
    kx = 0
    ky = underSize
    LMatT.fTrnKrdLG(kx, ky)
    ' The dimension line end points are fixed here but drawn only at the end, because the Left and
    ' Right cases may still lengthen one end.
    Ax(0) = x1g + kx
    Ay(0) = y1g + ky
    Ax(1) = x2g + kx
    Ay(1) = y2g + ky
    dxf.Text.Size = TextSize
    If mText <> vbNullString Then
      HStr = mText
    Else
      ' Default text is the model length rounded to whole units: points (0,0) and (3,4) give "5".
      HStr = (Round(Sqrt((x2 - x1) ^ 2 + (y1 - y2) ^ 2), 0)).ToString("0")
    End If
    ' Scaling is switched back on only for the fit test, which compares the text length with the x
    ' extent times GeometriSkala.
    dxf.IngenSkala = False
    Select Case TextPlacering
      Case enumHorizontalDxfText.eDxf_Adjust_Left
        If dxf.Text.GetTextLengd(Len(HStr) + 1) < Abs(x2 - x1) * dxf.GeometriSkala Then
          ' The property itself is overwritten, so an Adjust setting is resolved on the first Draw
          ' and later calls reuse Center, Left or Right.
          TextPlacering = enumHorizontalDxfText.eDxf_Center
        Else
          TextPlacering = enumHorizontalDxfText.eDxf_Left
        End If
      Case enumHorizontalDxfText.eDxf_Adjust_Right
        If dxf.Text.GetTextLengd(Len(HStr) + 1) < Abs(x2 - x1) * dxf.GeometriSkala Then
          TextPlacering = enumHorizontalDxfText.eDxf_Center
        Else
          TextPlacering = enumHorizontalDxfText.eDxf_Right
        End If
    End Select
    dxf.IngenSkala = True
    Select Case TextPlacering
      Case enumHorizontalDxfText.eDxf_Left
        ' The text goes left of the first point, and the dimension line is extended by the same
        ' length to run under it.
        Ax(0) = Ax(0) - dxf.Text.GetTextLengd(Len(HStr) + 1)
        dxf.Text.x = CInt(x1g - dxf.Text.GetTextLengd(Len(HStr) + 1))
        dxf.Text.y = CInt(y1g + underSize + dxf.Text.GetSize * 0.2)
      Case enumHorizontalDxfText.eDxf_Center
        Dim Pog_Up As Boolean
        ' Pog_Up picks which end the text starts from and which side of the dimension line it sits
        ' on, using y when the line is nearly vertical.
        If Abs(x2 - x1) < 0.01 Then
          Pog_Up = (y1 > y2)
        Else
          Pog_Up = (x1 > x2)
        End If
        If Pog_Up Then
          kx = dxf.Text.GetTextLengd(Len(HStr)) / 2
          ky = CSng(underSize - dxf.Text.GetSize * 0.2)
        Else
          kx = -dxf.Text.GetTextLengd(Len(HStr)) / 2
          ky = CSng(underSize + dxf.Text.GetSize * 0.2)
        End If
        LMatT.fTrnKrdLG(kx, ky)
        dxf.Text.x = CInt((x1g + x2g) / 2 + kx)
        dxf.Text.y = CInt((y1g + y2g) / 2 + ky)
      Case enumHorizontalDxfText.eDxf_Right
        Ax(1) = Ax(1) + dxf.Text.GetTextLengd(Len(HStr) + 1)
        ' The text starts one character width past the second point, and the dimension line is
        ' extended right by the text length plus one character.
        dxf.Text.x = CInt(x2g + dxf.Text.GetTextLengd(1))
        dxf.Text.y = CInt(y2g + underSize + dxf.Text.GetSize * 0.2)
    End Select
    dxf.Text.Angle = Angle
    ' Horizontal is forced to Left because each case above already computed the starting point of
    ' the text.
    dxf.Text.Horizontal = enumHorizontalDxfText.eDxf_Left
    dxf.DrawText = HStr
    dxf.Text.Angle = 0
    ' The dimension line is drawn last so it uses any extension made in the Left or Right case.
    dxf.DrawLine(Ax(0), Ay(0), Ax(1), Ay(1), 1)
    dxf.IngenSkala = False
    dxf.LineThicknes_Halv = False
  End Sub
End Class
