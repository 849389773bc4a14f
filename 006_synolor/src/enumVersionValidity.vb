''' <summary>
''' Integer-backed version comparison results, from local newer to error, numbered 0 to 3.
''' </summary>
Public Enum enumVersionValidity As Integer
    eLocalNewer
    eLatestInstalled
    eServerNewer
    eError
End Enum
