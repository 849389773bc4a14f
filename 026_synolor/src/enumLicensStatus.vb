''' <summary>
''' Gives four license states numbered 0 to 3, where only eLicenseOk is 0.
''' </summary>
Public Enum enumLicensStatus
    eLicenseOk = 0
    eLicenseExpiresSoon = 1
    eLicenseExpired = 2
    eLicenseNotForThisApplication = 3
End Enum
