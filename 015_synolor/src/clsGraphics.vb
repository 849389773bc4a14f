''' <summary>
''' The drawings of the report. Lastnedräkning has none, so no page is listed in PageNumbers.
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_bas
End Class
