''' <summary>
''' Ec102 ritar ingen figur: rapporten har inga grafiksidor (PageNumbers är tom).
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_bas

End Class
