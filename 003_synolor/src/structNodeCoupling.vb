''' <summary>
''' Holds two element names plus two integers: a reference number for the first element and a
''' times-referenced count.
''' </summary>
Public Structure structNodeCoupling
	Dim Element1 As String
	Dim Element2 As String
	Dim Element1ref As Integer
	Dim TimesReferencedInElement As Integer
End Structure
