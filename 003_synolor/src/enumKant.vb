''' <summary>
''' Enumerates five position selectors, implicitly valued zero to four in declaration order.
''' </summary>
Public Enum enumKant
	eok
	euk
	ebyg
	eokLag2
	eukLag2
End Enum
