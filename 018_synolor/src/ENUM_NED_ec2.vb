''' <summary>
''' Declares shared enumerations and two value structures: rebar types, section shapes, load
''' combinations, status, version and license results, plus a section geometry record and a
''' maximum-area record; nothing here runs, the types only carry values between other code.
''' </summary>
Public Enum enumKant
    eok
    euk
    ebyg
    eokLag2
    eukLag2
End Enum
Public Enum enumSectionTensionSide
    eTop
    eBottom
End Enum
Public Enum evctekv
    e035
    e040
    e045
    e050
    e055
    e060
    e090
End Enum
Public Enum enumRebarType
    B500B
    K500
    K500AB_W
    K500C_T
    K600B_T
    KS40
    KS40S
    K50
    KS60
    KS60S
    KS600S
    KS600ST
    NK500AB_W
    NS500
    NPS500
    S420a
    SS260s
End Enum
''' <summary>
''' As a Structure this is copied on assignment or when passed ByVal, so updating a copy leaves the
''' original fields unchanged.
''' </summary>
Public Structure structAreaMax
    Dim Area As Single
    Dim iSection As Integer
    Dim eLoadComb As enumLoadComb
    Dim bDefinierad As Boolean
End Structure
''' <summary>
''' ULS is 0, so a new structAreaMax holds eLoadComb = ULS until it is set.
''' </summary>
Public Enum enumLoadComb
    ULS = 0
    SLS = 1
End Enum
''' <summary>
''' Values start at 1, so an unset field of this type holds 0, which matches no member.
''' </summary>
Public Enum enumLinjeTjocklek
    efin = 1
    etjock = 3
    egrov = 5
End Enum
''' <summary>
''' Numbering starts at 1, so an unset field holds 0, which names no section type.
''' </summary>
Public Enum enumTvarSnittsTyper
    eRegtangulart = 1
    eT_tvarsnitt = 2
    eKant_balk = 3
    esoff_balk = 4
    e8_kantigt = 5
    eI_tvarsnitt = 6
    eplatta = 7
    eTragBalk = 8
    ePlattbalk = 9
    eI_tvarsnitt_delta = 10
End Enum
Public Enum enumSectionSide
    eTop
    eBottom
End Enum
Public Enum enumStatusCodewk
    Ok
    NotOk
    fml
End Enum
Public Enum enumVersionValidity
    eLocalNewer
    eLatestInstalled
    eServerNewer
    eError
End Enum
Public Enum enumSLSStatusCode
    Ok
    I
    II
    III
    ToManyLayers
    SectionError
End Enum
Public Enum enumRebarStatusCode
    Ok
    ToManyLayers
    ColumnInstable
    SectionError
    InternalError
End Enum
''' <summary>
''' Every field starts at 0 in a new instance.
''' </summary>
Public Structure typeSectionGeometry
    Dim h As Single
    Dim bw As Single
    Dim bfok As Single
    Dim tfok As Single
    Dim tsok As Single
    Dim bfuk As Single
    Dim tfuk As Single
    Dim tsuk As Single
    Dim en As Single
End Structure
Public Enum enumLanguage
    En
    Sv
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
