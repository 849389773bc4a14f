''' <summary>
''' Associates two element names, stored as strings, with an integer node number.
''' </summary>
Public Structure structElementList
	Dim Element1 As String
	Dim Element2 As String
	Dim NodeNumber As Integer
End Structure
