''' <summary>
''' The concrete type stored in the force list. It adds to clsForce_bas only the size that the
''' drawing scales the loads by.
''' </summary>
Public Class clsForce
    Inherits clsForce_bas

    ''' <summary>The larger of the absolute values at the start (Vanster) and the end (Hoger).</summary>
    Public Function MaxAvVansterOchHoger() As Single
        Return Math.Max(Math.Abs(Vanster.num), Math.Abs(Hoger.num))
    End Function
End Class
