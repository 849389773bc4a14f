''' <summary>
''' Four results, valued 0 to 3, for comparing local and server versions, with eError for a failed
''' check.
''' </summary>
Public Enum enumVersionValidity
    eLocalNewer
    eLatestInstalled
    eServerNewer
    eError
End Enum
