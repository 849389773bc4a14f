''' <summary>
''' License check outcome: 0 is OK, 1 to 3 flag expiry or mismatch.
''' </summary>
Public Enum enumLicensStatus
    eLicenseOk = 0
    eLicenseExpiresSoon = 1
    eLicenseExpired = 2
    eLicenseNotForThisApplication = 3
End Enum
