''' <summary>
''' The slab reinforcement's shift of the moment curve: d is the effective depth (m) that calc
''' sets from the bottom bars, and Alfun gives the shift length a_l at x along the strip, which
''' for a slab is d (SS-EN 1992-1-1 9.3.1.1(4)).
''' </summary>
Public Class clsArm
    Public Shared d As Single

    Public Function Alfun(ByVal x As Single) As Single
        Return d
    End Function
End Class
