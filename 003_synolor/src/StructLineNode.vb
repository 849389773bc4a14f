''' <summary>
''' Links a shape number and line number to the line's from and to node numbers.
''' </summary>
Public Structure structLineNode
	Dim ShapeNo As Integer
	Dim Line As Integer
	Dim FromNode As Integer
	Dim ToNode As Integer
End Structure
