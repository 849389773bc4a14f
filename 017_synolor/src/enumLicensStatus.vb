Public Enum enumLicensStatus
    ''' <summary>
    ''' Four status members zero to three, with eLicenseOk as the zero default.
    ''' </summary>
    eLicenseOk
    eLicenseExpiresSoon
    eLicenseExpired
    eLicenseNotForThisApplication
End Enum
