Option Strict Off
Option Explicit On

Public Class clsForce

    ' Lineär och jämntutbredd last
    Public Enum enumForceType
        ''' <summary>
        ''' Each member has an explicit value, so numbers already stored keep their meaning if the
        ''' members are reordered.
        ''' </summary>
        Punktkraft = 0
        Punktmoment = 1
        Jamtutbredd = 2
        Trapets = 3
    End Enum

    Public Enum enumRiktn
        eGravitation = 0
        eZ_riktning = 1
        eX_riktning = 2
        eVinkelrätRiktn = 3
        eParrallell = 4
    End Enum

    ''' <summary>
    ''' Declared as Object, so enumRiktn members are not enforced on assignment.
    ''' </summary>
    Public Property riktn As Object
    ''' <summary>
    ''' Declared as Short, so values outside 0 to 3 are not rejected.
    ''' </summary>
    Public Property typ As Short

    Public Property hoger As Object
    Public Property vanster As Object
    Public Property loadtype As Object
    Public Property text As String

End Class
