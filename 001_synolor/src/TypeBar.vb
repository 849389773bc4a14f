''' <summary>
''' Value type holding three Single fields, copied whole on assignment.
''' </summary>
Public Structure TypeBar
    Public xkrd As Single
    Public zkrd As Single
    Public fi As Single
End Structure
