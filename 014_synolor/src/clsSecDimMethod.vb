''' <summary>
''' Stores how the reinforcement is laid out (given, symmetric or designed) and the number of given
''' bars, and moves both through cyraDex.InputParam, with the method saved as a one-letter code.
''' </summary>
Public Class clsSecDimMethod

    Private meSecDimMethod As enumSecDimMethod = enumSecDimMethod.Dimension
    Public NoOfBars As New clsHelTal(0, 99, 0)

    ''' <summary>
    ''' SetIndataParam indexes this array by the enum's integer value, so the letters must follow
    ''' the enum's numbering. On loading, any text other than G or S, including an empty one,
    ''' becomes Dimension.
    ''' </summary>
    Dim Text() As String = {"G", "S", "D"}

    Public Property eSecDimMethod() As enumSecDimMethod
        Get
            Return meSecDimMethod
        End Get
        Set(value As enumSecDimMethod)
            meSecDimMethod = value
        End Set
    End Property

    Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Utformning, Text(meSecDimMethod), 0, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Given, NoOfBars.num, 0, 0)
    End Sub

    Sub GetIndataParam()
        Dim sz As String

        sz = cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Utformning, 0, 0)

        Select Case sz
            Case "G"
                meSecDimMethod = enumSecDimMethod.Given

            Case "S"
                meSecDimMethod = enumSecDimMethod.Symmetric

            Case Else
                meSecDimMethod = enumSecDimMethod.Dimension

        End Select


        NoOfBars.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Given, 0, 0)


    End Sub
End Class
