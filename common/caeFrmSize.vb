''' <summary>
''' Margins that dialogs use when they size themselves around their controls.
''' </summary>
Public Class caeFrmSize
    ''' <summary>Space between two controls.</summary>
    Public Const marg As Integer = 12
    ''' <summary>From the right edge of the last control to the form's outer right edge (margin and border).</summary>
    Public Const width_marg As Integer = 28
    ''' <summary>From the lower edge of the last control to the form's outer lower edge (margin, title bar and border).</summary>
    Public Const heigth_marg As Integer = 52
End Class
