''' <summary>
''' Explicit values 0 to 5; an unset variable holds zero, which is ematt.
''' </summary>
Public Enum enumSectionType
    ematt = 0           ' Ytterdiameter och väggtjocklek
    eTra = 1            ' Höjd och bredd
    estal = 2           ' Valsade profiler - Höjd och bredd
    eBetong = 3         ' Höjd och bredd
    eTakplt = 4         ' Takplåt Höjd och bredd
    eIyArea = 5         ' Section heigth h, area A and moment of Inertia Iy - These are used.
End Enum
