''' <summary>
''' Declares enumerations of named integer constants with no behavior of their own; members without
''' an explicit value start at 0 and count up by one.
''' </summary>
Public Enum enumSectionSide
    eTop
    eBottom
End Enum
Public Enum enumSectionTensionSide
    eTop
    eBottom
End Enum
Public Enum enumVersionValidity
    eLocalNewer = 0
    eLatestInstalled = 1
    eServerNewer = 2
    eError = 3
End Enum
Public Enum enumLanguage
    En = 0
    Sv = 1
End Enum
Public Enum enumLinjeTjocklek
    ''' <summary>
    ''' The values 1, 3 and 5 leave gaps, and casting any other integer to this type gives a value
    ''' that matches no member.
    ''' </summary>
    efin = 1
    etjock = 3
    egrov = 5
End Enum
Public Enum enumRebarType
    B500B = 0
    K500 = 1
    K500AB_W = 2
    K500C_T = 3
    K600B_T = 4
    KS40 = 5
    KS40S = 6
    K50 = 7
    KS60 = 8
    KS60S = 9
    KS600S = 10
    KS600ST = 11
    NK500AB_W = 12
    NS500 = 13
    NPS500 = 14
    S420a = 15
    SS260s = 16
End Enum
Public Enum enumRebarStatusCode
    Ok = 0
    ToManyLayers = 1
    ColumnInstable = 2
    SectionError = 3
    InternalError = 4
End Enum
Public Enum enumRebarStatusCode_ec225
    ''' <summary>
    ''' Only Ok shares its number with enumRebarStatusCode; the section error is 4 here but 3 there,
    ''' so casting between the two by integer value misreports errors.
    ''' </summary>
    Ok = 0
    GT_10Layers = 1
    Ok_GT_10Layers = 2
    Uk_GT_10Layers = 3
    eSectionError = 4
    eInternalError = 5
End Enum
Public Enum enumLicensStatus
    eLicenseOk
    eLicenseExpiresSoon
    eLicenseExpired
    eLicenseNotForThisApplication
End Enum
Public Enum enumLicensDownloadStatus
    eLicenseDownloadOk
    eLicenseDownloadIncorrectData
    eLicenseDownloadNoConnection
End Enum
Public Enum enumTvarSnittsTyper
    ''' <summary>
    ''' Members after the first count up from 1, so eEllipsHal is 14 and the default value 0 matches
    ''' no member.
    ''' </summary>
    eRektangulart = 1
    eT_tvarsnitt
    eKant_balk
    eSoff_balk
    e8_kantigt
    eI_tvarsnitt
    eplatta
    eTragBalk
    ePlattbalk
    eRektangularPelare
    eRund
    eRundHal
    eEllips
    eEllipsHal
End Enum
Public Enum enumKant
    eok = 0
    euk = 1
    ebyg = 2
    eokLag2 = 3
    eukLag2 = 4
End Enum
Public Enum evctekv

    ''' <summary>
    ''' The digits in each name differ from its stored value: e035 is 0 and e090 is 6.
    ''' </summary>
    e035 = 0
    e040 = 1
    e045 = 2
    e050 = 3
    e055 = 4
    e060 = 5
    e090 = 6

End Enum
