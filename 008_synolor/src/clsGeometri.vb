''' <summary>
''' One point in x and z, with two Boolean markers that both start False.
''' </summary>
Public Class clsGeometri
    Public x As Single
    Public z As Single
    Public bStart As Boolean = False
    Public bFlagga As Boolean = False
End Class
