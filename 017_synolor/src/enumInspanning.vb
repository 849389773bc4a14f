''' <summary>
''' Four members with implicit values zero to three, eFast first and eLedad last.
''' </summary>
Public Enum enumInspanning
    eFast
    eFastNertil
    eLedadNertil
    eLedad
End Enum
