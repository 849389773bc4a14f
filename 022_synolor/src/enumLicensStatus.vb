''' <summary>
''' Four license states, valued 0 to 3 in order, from valid through expiring and expired to wrong
''' application.
''' </summary>
Public Enum enumLicensStatus
    eLicenseOk
    eLicenseExpiresSoon
    eLicenseExpired
    eLicenseNotForThisApplication
End Enum
