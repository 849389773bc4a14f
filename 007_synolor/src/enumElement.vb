''' <summary>
''' Element kinds, numbered explicitly from 0 to 4.
''' </summary>
Public Enum enumElement
    eStatikElement = 0
    eTraElement = 1
    eStalElement = 2
    eBetongElement = 3
    eTakpltElement = 4
End Enum
