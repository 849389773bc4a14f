''' <summary>
''' Value type of five Integer fields, copied whole on each assignment.
''' </summary>
Public Structure ForceListGen
    Dim RowNo_base_1 As Integer ' rad 1-3
    Dim LoadType_base_1 As Integer
    Dim Stang_base_1 As Integer
    Dim Knut_base_1 As Integer
    Dim Hled_base_1 As Integer

End Structure
