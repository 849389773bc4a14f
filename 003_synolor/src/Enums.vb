''' <summary>
''' Groups enumerations for license and download status, version comparison, DXF text width, size
''' and vertical alignment, window clip edges, cross-section types, reinforcement view and rebar
''' grade. Apart from the cross-section list, every enumeration here uses implicit numbering from
''' zero, so its first member is the default value.
''' </summary>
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

Public Enum enumVersionValidity
    eLocalNewer
    eLatestInstalled
    eServerNewer
	eError
End Enum

Public Enum enumTextWidth
    eDxf_none
    eDxf_95
    eDxf_90
    eDxf_85
    eDxf_80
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
Public Enum enumWindowClip
    eDXF_xmin_kant
    eDXF_xmax_kant
    eDXF_ymin_kant
    eDXF_ymax_kant
End Enum


Public Enum enumTvarSnittsTyper
    ''' <summary>
    ''' Numbering starts at 1, so the remaining members run from 2 to 10 and a zero default matches
    ''' none of them.
    ''' </summary>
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
End Enum


Public Enum enumViewReinforcement
    Bending
    Shear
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
