''' <summary>
''' Holds a shared Value and RelValue set from array elements 1 and 2; mm scales Value by 1000.
''' </summary>
Public Class clsDeflection
    Public Shared Value As Single
    Public Shared RelValue As Single

    Public Shared Function mm() As Single
        mm = Value * 1000!
    End Function

    Public Shared Sub SetValues(ByVal p As Single())
        Value = p(1)
        RelValue = p(2)
    End Sub

End Class
