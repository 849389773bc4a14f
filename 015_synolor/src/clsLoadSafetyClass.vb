''' <summary>
''' Keeps the safety class as a choice of three list items, index 0 to 2 standing for class 1 to 3,
''' and derives Classnr and the factor Gammad from that index, so any index past 1 counts as class
''' 3. The stored input parameter holds the class number, which is the index plus one.
''' </summary>
Public Class clsLoadSafetyClass
    Public Lista As clsAlternativLista

    Private Sub Class_Initialize_Renamed()
        Lista = Nothing
        Lista = New clsAlternativLista
        Lista.MaxAntal = 3
        Lista.AddItem= "Säkerhetsklass 1"
        Lista.AddItem= "Säkerhetsklass 2"
        Lista.AddItem= "Säkerhetsklass 3"
        Lista.Index = 2

        Call Modifierad()
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
	Public ReadOnly Property Gammad() As Single
		Get
			Select Case Lista.Index
				Case 0 : Gammad = 0.83
				Case 1 : Gammad = 0.91
                Case Else : Gammad = 1.0
            End Select
        End Get
    End Property
	Public ReadOnly Property Classnr() As Single
        Get
            Select Case Lista.Index
                Case 0 : Classnr = 1
                Case 1 : Classnr = 2
                Case Else : Classnr = 3
            End Select
        End Get
    End Property

    Public Sub SetIndataParam()
        Call cyraDex.InputParam.SetIndataParamInteger(enumInPar.eParam_Sfakt, Lista.Index + 1, 0, 0)
    End Sub
    Public Sub GetIndataParam()
        ' A stored 2 gives index 1, so Classnr is 2 and Gammad is 0.91.
        Lista.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eParam_Sfakt, 0, 0) - 1
        Call Modifierad()
    End Sub


    Public Function Modifierad() As Boolean
        Modifierad = Lista.Modifierad()
    End Function
    ''' <summary>
    ''' The parameter is written only when Modifierad reports a change.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then Call SetIndataParam()
    End Function
End Class
