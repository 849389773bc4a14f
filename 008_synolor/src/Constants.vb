''' <summary>
''' Declares shared enumerations for language, report kinds, DXF text layout, clipping edges, and
''' license and version status. Apart from enumLinjeTjocklek, members take implicit values counting
''' up from zero in declaration order, so reordering or inserting members shifts their numbers.
''' </summary>
Public Enum enumLanguage
    En
    Sv
End Enum
Public Enum enumPalGruppData
    eSystemdata
    ePaldata
    ePalar
    eLaster
    eLastkombination
End Enum
Public Enum enumLinjeTjocklek
    ''' <summary>
    ''' Explicit values mean a cast to Integer gives 1, 3 and 5, not 0, 1 and 2.
    ''' </summary>
    efin = 1
    etjock = 3
    egrov = 5
End Enum
Public Enum enumTextWidth
    eDxf_none
    eDxf_95
    eDxf_90
    eDxf_85
    eDxf_80
End Enum
Public Enum enumReportType
    eRapport
    eDeformationer
    ePalcentrum
    ePalkrafter_1
    ePalkrafter_2
    eLasteffekter
    eLastkombinationer
    ePalkrafter_Kombinerade
    ePalkrafter_Kombinerade_Detalj
End Enum
Public Enum enumTextSizeDxfText
    eDxf_2mm
    eDxf_3_5mm
    eDxf_5mm
    eDxf_Bold5mm
    eDxf_Bold6mm
End Enum
Public Enum enumVerticalDxfText
    eDxf_Baseline
    eDxf_Bottom
    eDxf_Middle
    eDxf_Top
End Enum
Public Enum enumLicensStatus
    eLicenseOk
    eLicenseExpiresSoon
    eLicenseExpired
    eLicenseNotForThisApplication
End Enum
Public Enum enumVersionValidity
    eLocalNewer
    eLatestInstalled
    eServerNewer
    eError
End Enum
Public Enum enumLicensDownloadStatus
    eLicenseDownloadOk
    eLicenseDownloadIncorrectData
    eLicenseDownloadNoConnection
End Enum
Public Enum enumWindowClip
    ''' <summary>
    ''' Under default numbering, eDXF_xmin_kant is 0 and eDXF_ymax_kant is 3.
    ''' </summary>
    eDXF_xmin_kant
    eDXF_xmax_kant
    eDXF_ymin_kant
    eDXF_ymax_kant
End Enum
