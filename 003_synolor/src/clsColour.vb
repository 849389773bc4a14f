''' <summary>
''' Names of the drawing colours (enumFarg), for legends of shapes and colour maps.
''' </summary>
Public Class clsColour
    ''' <summary>The colour's name as legend text: eBlue gives "Blue", e110 gives "110".</summary>
    Public Shared Function GetColourName(ByVal eFarg As enumFarg) As String
        Return eFarg.ToString().Substring(1)
    End Function
End Class
