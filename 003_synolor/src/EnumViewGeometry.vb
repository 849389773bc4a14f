''' <summary>
''' Chooses the viewing plane xy, xz or yz, with xy as the zero default.
''' </summary>
Public Enum enumViewGeometry
        xy
        xz
        yz
    End Enum
