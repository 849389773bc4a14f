' Defines enumerations for license information fields, license download outcomes, license validity
' states and the result of comparing a local version with a server version.
Imports System.Reflection.Emit
Imports System.Runtime.Serialization.Formatters.Binary

#Region "Enumerations"
''' <summary>
''' Friend, so usable only inside this assembly, unlike the three public enums below.
''' </summary>
Friend Enum enumLicensInfo
    Company = 0
    Address = 1
    Zipcode = 2
    City = 3
    ChangeAddress = 4
    LicenseStartDate = 5
    LicenseEndDate = 6
    LicenseEndDateSeconds = 7
    Email = 8
    Contact = 9
    Applications = 10
    Status = 11
End Enum
Public Enum enumLicensDownloadStatus
    eLicenseDownloadOk = 0
    eLicenseDownloadIncorrectData = 1
    eLicenseDownloadNoConnection = 2
End Enum
Public Enum enumLicensStatus
    eLicenseOk = 0
    eLicenseExpiresSoon = 1
    eLicenseExpired = 2
    eLicenseNotForThisApplication = 3
End Enum
Public Enum enumVersionValidity
    eLocalNewer = 0
    eLatestInstalled = 1
    eServerNewer = 2
    eError = 3
End Enum
#End Region 'Enumerations
