''' <summary>
''' Nine public Single fields, all zero by default; as a value type, each assignment copies the
''' whole set.
''' </summary>
Public Structure typeSectionGeometry
    Public h As Single
    Public bw As Single
    Public bfok As Single
    Public tfok As Single
    Public tsok As Single
    Public bfuk As Single
    Public tfuk As Single
    Public tsuk As Single
    Public en As Single
End Structure
