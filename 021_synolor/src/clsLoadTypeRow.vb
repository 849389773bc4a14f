''' <summary>
''' A load type with a description and a bound flag, which is True only for "J". Beskrivning appends
''' ",Bunden" or ",Fri". Modifierad(bFri) sets the flag and returns True only when the value
''' actually changes.
''' </summary>
Public Class clsLoadTypeRow
	Public Desc As String
	Public Bunden As Boolean
	Public Sub New(ByVal Desc As String, ByVal szBunden As String)
		Me.Desc = Desc
		Me.Bunden = (szBunden = "J")
	End Sub
	Public Function Beskrivning() As String
		If Bunden Then
			Return Me.Desc & ",Bunden"
		Else
			Return Me.Desc & ",Fri"
		End If
	End Function
	Public Function fri() As Boolean
		fri = Not Me.Bunden
	End Function
	Public Function Modifierad(ByVal bFri As Boolean) As Boolean
		Modifierad = False
		If bFri Then
			If Me.Bunden Then Modifierad = True
			Me.Bunden = False
		Else
			If Me.fri Then Modifierad = True
			Me.Bunden = True
		End If
	End Function
End Class
