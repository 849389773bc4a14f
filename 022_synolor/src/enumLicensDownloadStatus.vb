''' <summary>
''' Three license download outcomes: success, incorrect data, or no connection, valued 0 to 2.
''' </summary>
Public Enum enumLicensDownloadStatus
    eLicenseDownloadOk
    eLicenseDownloadIncorrectData
    eLicenseDownloadNoConnection
End Enum
