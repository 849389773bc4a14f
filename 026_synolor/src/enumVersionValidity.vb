''' <summary>
''' Values are implicit, so eLocalNewer is 0 through eError at 3, and reordering members renumbers
''' them.
''' </summary>
Public Enum enumVersionValidity
    eLocalNewer
    eLatestInstalled
    eServerNewer
    eError
End Enum
