''' <summary>
''' Three download outcomes; eLicenseDownloadOk is zero, so an unset variable reads as that.
''' </summary>
Public Enum enumLicensDownloadStatus
    eLicenseDownloadOk
    eLicenseDownloadIncorrectData
    eLicenseDownloadNoConnection
End Enum
