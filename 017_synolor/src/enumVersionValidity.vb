''' <summary>
''' Four outcomes zero to three; eLocalNewer is zero, so an unset variable reads as that.
''' </summary>
Public Enum enumVersionValidity
    eLocalNewer
    eLatestInstalled
    eServerNewer
    eError
End Enum
