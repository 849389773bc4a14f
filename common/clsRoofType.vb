''' <summary>
''' The roof form the snow load is generated for: a duopitch or monopitch roof takes the snow of
''' the slopes (SS-EN 1991-1-3 5.3.2, 5.3.3), a multi-span roof also the drift in the valley
''' (5.3.4, figure 5.3).
''' </summary>
Public Class clsRoofType
    Public Lista As New clsAlternativLista(New String() {"Sadeltak", "Pulpettak", "Multipeltak"}, 0)

    Public ReadOnly Property Multipeltak() As Boolean
        Get
            Return Lista.Index = 2
        End Get
    End Property

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eTak_Typ, Lista.Index, 0, 0)
    End Sub
    Public Sub GetIndataParam()
        Lista.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eTak_Typ, 0, 0)
        Modifierad()
    End Sub
    Public Function Modifierad() As Boolean
        Return Lista.Modifierad
    End Function
End Class
