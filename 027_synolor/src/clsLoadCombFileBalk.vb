''' <summary>
''' The range of the ULS combinations that the timber check goes through (clsCalc.Analys).
''' </summary>
Partial Public Class clsLoadCombFile
    ''' <summary>The first ULS combination (one-based), 0 when there is none.</summary>
    Public Shared ReadOnly Property ULS_from_base_1() As Integer
        Get
            Return list.FindIndex(Function(L) L.ULS()) + 1
        End Get
    End Property
    ''' <summary>The last ULS combination (one-based), 0 when there is none.</summary>
    Public Shared ReadOnly Property ULS_too_base_1() As Integer
        Get
            Return list.FindLastIndex(Function(L) L.ULS()) + 1
        End Get
    End Property
End Class
