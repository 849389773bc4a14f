''' <summary>
''' Key of clsAsCalcBuffer's stores: the load combination (ULS or SLS) and the section, that is
''' the force row, the result belongs to.
''' </summary>
Public Structure AsCalcBufferKey
    Dim e As enumLoadComb
    Dim Section As Integer
End Structure
