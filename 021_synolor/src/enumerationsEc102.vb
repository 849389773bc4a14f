''' <summary>
''' Enumerations used across the program: version comparison results, licence download and licence
''' states, report kinds, line thicknesses with explicit values 1, 3 and 5, and the two interface
''' languages. All the other enums start at 0.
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

Public Enum enumReportType
    eLastkomb
    eLastkomb_e0
    eLastkomb_L0_NCr
    eLastkomb2ec712
    eGrundplatta
    eBottenplattaSnittkrafter
    eLagerkrafter
    eLastGrundPlatta
    eLastLager
    eLastkomb2ec225
    eLastkomb2ec701
    eIndata
    eLogfil
    eLasteffekter
    eLastkombinationer
End Enum

Public Enum enumLinjeTjocklek
    efin = 1
    etjock = 3
    egrov = 5
End Enum

Public Enum enumLanguage
    [En]
    [Sv]
End Enum
