''' <summary>
''' Chooses which plane a graphic shows, exz or exy, with exz as the zero default.
''' </summary>
Public Enum enumShowGraphic
        exz
        exy
    End Enum
