Option Strict Off
Option Explicit On

''' <summary>
''' Draw accepts a clsDxf target and an x0, y0 position and has an empty body.
''' </summary>
Public Class clsRitningNamnRuta
    Public Sub Draw(ByVal dxf As clsDxf, ByVal x0 As Single, ByVal y0 As Single)
    End Sub
End Class
