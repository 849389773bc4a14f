''' <summary>
''' Declares enumerations of named constants shared by the program, with no logic; a member without
''' an explicit value is one more than the member before it, and the first defaults to 0.
''' </summary>
Public Enum enumTvarsnittEc5
    eLVL
    eLimtra
    eHomogent
End Enum
''' <summary>
''' Values run from 0 upward in declaration order, so inserting a member mid-list renumbers every
''' later member, changing any stored or compared numbers.
''' </summary>
Public Enum enumKvalitetEc5
    eLVL

    eGL22c
    eGL24c
    eGL26c
    eGL28c
    eGL28cs
    eGL30c
    eGL32c
    eGL40c

    eGL22h
    eGL24h
    eGL26h
    eGL28h
    eGL28hs
    eGL30h
    eGL32h
    eGL36h
    eGL40s

    ec14
    ec16
    ec18
    ec20
    ec22
    ec24
    ec27
    ec30
    ec35
    ec40
    ec45
    ec50

    eD30
    eD35
    eD40
    eD50
    eD60
    eD70


End Enum
Public Enum enumLanguage
    En
    Sv

End Enum

Public Enum enumLicensDownloadStatus
    eLicenseDownloadOk
    eLicenseDownloadIncorrectData
    eLicenseDownloadNoConnection
End Enum
Public Enum enumLicensStatus
    eLicenseOk
    eLicenseExpiresSoon
    eLicenseExpired
    eLicenseNotForThisApplication
End Enum
''' <summary>
''' Explicit values 1, 3 and 5 keep each member's number fixed regardless of order.
''' </summary>
Public Enum enumLinjeTjocklek
    efin = 1
    etjock = 3
    egrov = 5
End Enum
Public Enum enumLoadDurationClass
    ePermanentAction
    eLongtermAction
    eMediumtermAction
    eShorttermAction
    eInstantaneousAction
End Enum
''' <summary>
''' Numbering starts at 1, so members run 1 to 13 and the default 0 matches no member.
''' </summary>
Public Enum enumMaterialType
    eRegtangulart = 1
    eT_tvarsnitt
    eKant_balk
    esoff_balk
    e8_kantigt
    eI_tvarsnitt
    eplatta
    eTragBalk
    ePlattbalk
    eI_tvarsnitt_delta
    eIyArea
    eStalProfil
    eTraProfil
End Enum
Public Enum enumRapportTyp
    eRapport_Standard
    eRapport_Vindlaster
End Enum
''' <summary>
''' eIyArea is 5 here but 11 in enumMaterialType, so converting between the two by numeric cast does
''' not preserve the name.
''' </summary>
Public Enum enumSectionType
    ematt
    eTra
    estal
    eBetong
    eTakplt
    eIyArea
End Enum
Public Enum enumServiceClass
    eServiceClass_1
    eServiceClass_2
    eServiceClass_3
End Enum

Public Enum enumVersionValidity
    eLocalNewer
    eLatestInstalled
    eServerNewer
    eError
End Enum
