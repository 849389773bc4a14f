''' <summary>
''' Reports a license download outcome, with eLicenseDownloadOk as 0 and two failure cases after it.
''' </summary>
Public Enum enumLicensDownloadStatus
    eLicenseDownloadOk = 0
    eLicenseDownloadIncorrectData = 1
    eLicenseDownloadNoConnection = 2
End Enum
