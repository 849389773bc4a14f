''' <summary>
''' Holds one force's direction (riktn), its kind as a Short (typ), the hoger and vanster values,
''' its load type and a text, all as untyped properties; two enums list the direction choices and
''' the four force kinds, numbered 0 to 3.
''' </summary>
Public Class clsForce

    Public Property riktn As Object
    Public Property typ As Short
    Public Property hoger As Object
    Public Property vanster As Object
    Public Property loadtype As Object
    Public Property text As String

    Public Enum enumRiktn
        eGravitation
        eZ_riktning
        eX_riktning
        eVinkelrätRiktn
        eParrallell
    End Enum
    Public Enum enumForceType
        Punktkraft = 0
        Punktmoment = 1
        Jamtutbredd = 2
        Trapets = 3
    End Enum


End Class
