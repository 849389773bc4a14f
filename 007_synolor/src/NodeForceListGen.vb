''' <summary>
''' Value type of three Integers, copied whole on each assignment.
''' </summary>
Public Structure NodeForceListGen
    Dim LoadType_base_1 As Integer
    Dim Knut As Integer
    Dim Hled As Integer

End Structure
