''' <summary>
''' Enumerations and one structure shared across the program. They cover version-comparison and
''' license outcomes, keys for transferred node, force and geometry fields, section and material
''' kinds, load categories and directions, and language choice. Each enum without explicit values
''' numbers its members from zero in declaration order.
''' </summary>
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
Public Enum enumLicensStatus
    eLicenseOk
    eLicenseExpiresSoon
    eLicenseExpired
    eLicenseNotForThisApplication
End Enum
Public Enum enumTransfer
    ''' <summary>
    ''' The members from eTransfer_beg (0) to eTransfer_end (26) bracket the transfer fields. The
    ''' eInfo_ProjectData members follow at 27, 28 and 29, which is outside that range.
    ''' </summary>
    eTransfer_beg = 0
    eTransfer_NodeLine_Id
    eTransfer_Node_NodeNumber
    eTransfer_Ultimate_Mmax_M
    eTransfer_Ultimate_Mmax_N
    eTransfer_Ultimate_Mmax_V
    eTransfer_Ultimate_Mmin_M
    eTransfer_Ultimate_Mmin_N
    eTransfer_Ultimate_Mmin_V
    eTransfer_Ultimate_Vmax_M
    eTransfer_Ultimate_Vmax_N
    eTransfer_Ultimate_Vmax_V
    eTransfer_Ultimate_Vmin_M
    eTransfer_Ultimate_Vmin_N
    eTransfer_Ultimate_Vmin_V
    eTransfer_ServiceCrackWidth_Mmax_M
    eTransfer_ServiceCrackWidth_Mmax_N
    eTransfer_ServiceCrackWidth_Mmax_V
    eTransfer_ServiceCrackWidth_Mmin_M
    eTransfer_ServiceCrackWidth_mMin_N
    eTransfer_ServiceCrackWidth_Mmin_V
    eTransfer_Geometry_type
    eTransfer_Geometry_h
    eTransfer_Geometry_bw
    eTransfer_Geometry_x
    eTransfer_Geometry_support
    eTransfer_end
    eInfo_ProjectData_Name
    eInfo_ProjectData_Id
    eInfo_ProjectData_Line1
End Enum
Public Enum enumSectionType
    ematt
    eTra
    estal
    eBetong
    eTakplt
    eIyArea
End Enum
Public Enum enumSteelStandard
    EN10025_2
    EN10025_3
    EN10025_4
    EN10210_1
    EN10219_1
    EN10149_2
End Enum
''' <summary>
''' Members of a Public Module can be referenced without qualifying them by the module name, so
''' these enums are usable as if declared at top level.
''' </summary>
Public Module enumLoad
    Public Enum enumLoad_Standard
        eDeadweight
        eInstallations
        eOverheadCrane
        eFloorLoad
        eSnowLoadLeft
        eSnowLoadRight
        eWindLoadLeft
        eWindLoadRight
        eWindLoadLift
        eCombineLoad
    End Enum
    Public Enum enumLoad_Bridge
        eDeadweight_Bridge
        eSurfacing_Bridge
        eOverburdon_Bridge
        eEartpressure_Bridge
        eTraffic_1_Bridge
        eTraffic_2_Bridge
        eTraffic_3_Bridge
        eTraffic_4_Bridge
    End Enum
    Public Enum enumLoad_comb
        eSLS_Roof_Load
        eSLS_Frekvent_Load
        eSLS_Karakteristisk_Load
        eULS_DeadWeight_primary
        eULS_Floor_primary
        eULS_Snow_primary
        eULS_Snow_left_primary
        eULS_Snow_right_primary
        eULS_Wind_left_primary
        eULS_Wind_right_primary
        eULS_Wind_upwards
        eAccident
    End Enum
    Public Enum enumRiktn
        eGravitation
        eZ_riktning
        eX_riktning
        eVinkelrätRiktn
        eParrallell
    End Enum
    ''' <summary>
    ''' enumKraftTyp and enumForceType each have four members in matching order, so both map 0 to 3
    ''' the same way.
    ''' </summary>
    Public Enum enumKraftTyp
        ePunkt
        emoment
        eUtbredd
        eTrapets
    End Enum
    Public Enum enumForceType
        eFT_Punktkraft
        eFT_Punktmoment
        eFT_Jamtutbredd
        eFT_Trapets
    End Enum
End Module
''' <summary>
''' Dim inside a Structure declares Public fields. A default instance has xkrd 0 and typ Nothing.
''' </summary>
Public Structure structForcKrd
    Dim xkrd As Single
    Dim typ As String
End Structure
''' <summary>
''' Numbering starts at 1, so the default value 0 of this type matches no named member.
''' </summary>
Public Enum enumTvarSnittsTyper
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
Public Enum enumLinjeTjocklek
    ''' <summary>
    ''' The values are not consecutive. Converting an integer such as 2 gives an unnamed value.
    ''' </summary>
    efin = 1
    etjock = 3
    egrov = 5
End Enum
''' <summary>
''' The first ten members repeat enumTvarSnittsTyper's names and values, so casts between the two
''' keep them. eIyArea here is 11, while in enumSectionType it is 5.
''' </summary>
Public Enum enumMaterialType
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
    eIyArea = 11
    eStalProfil = 12
    eTraProfil = 13
End Enum
''' <summary>
''' Friend limits use to this assembly. eNull sits last at 5.
''' </summary>
Friend Enum enumKnutStangKrafterKeys
    eRootForce
    eParentForce
    eChildForce
    eRootNodeForce
    eParentNodeForce
    eNull
End Enum
Public Enum enumMaterialKeys
    eRootStalMtrl
    eParentStalMtrl
    eChildStalMtrl
    eRootMattMtrl
    eParentMattMtrl
    eChildMattMtrl
    eRootAreaMtrl
    eParentAreaMtrl
    eChildAreaMtrl
    eNull
End Enum
Public Enum enumKonstruktion
    ePelare
    eBalkPelare
End Enum
Public Enum enumLanguage
    En
    Sv
End Enum
