''' <summary>
''' Adds nothing to clsForce_bas. It is the concrete type stored in the force list.
''' </summary>
Public Class clsForce
    Inherits clsForce_bas

End Class
