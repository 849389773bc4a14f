''' <summary>
''' Fatigue shear reinforcement queries: two routines take lines and a section count and fill an
''' area list, and a maximum-area function returns 0.
''' </summary>
Public Class clsShear

    'FatAswMaxGraph
    'FatAswAverageGraph
    'FatAswMaxmm2

    Sub FatAswMaxGraph(ByRef Lines As List(Of Integer), ByRef NoOfSections As Integer, ByRef asw As List(Of Single))
    End Sub
    Sub FatAswAverageGraph(ByRef Lines As List(Of Integer), ByRef NoOfSections As Integer, ByRef asw As List(Of Single))
    End Sub
    Function FatAswMaxmm2()
        Return 0
    End Function
End Class
