''' <summary>
''' Outcome of a license download: success is 0, failures 1 and 2.
''' </summary>
Public Enum enumLicensDownloadStatus
    eLicenseDownloadOk = 0
    eLicenseDownloadIncorrectData = 1
    eLicenseDownloadNoConnection = 2
End Enum
