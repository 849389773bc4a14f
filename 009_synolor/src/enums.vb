''' <summary>
''' Declares shared enumerations for language, version and license states, load cases, line
''' thickness, report kinds and section positions, fixing explicit numbers where the values matter.
''' </summary>
Public Enum enumLanguage
  En = 0
  Sv = 1
End Enum
Public Enum enumVersionValidity
  eLocalNewer
  eLatestInstalled
  eServerNewer
  eError
End Enum
''' <summary>
''' lastfall
''' </summary>
Public Enum enumLaster
  eEgentyngd_bpl = 0
  eEgentyngd_jord = 1
  eEgentyngd_jord_kil = 2
  eEgentyngd_mur = 3
  eJordtryck = 4
  eOverlast_bpl = 5
  eOverlast_mur = 6
  eNyttig_last_mur = 7
  eGrundtryck = 8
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
''' <summary>
''' Values are 1, 3 and 5 rather than counting up from 0, so casting 0 or 2 gives no named member.
''' </summary>
Public Enum enumLinjeTjocklek
  efin = 1
  etjock = 3
  egrov = 5
End Enum

Public Enum enumReportType
  eRPT_Indata = 0
  eRPT_Rapport = 1
  eRPT_Resultat = 2
  eRPT_Grundtryck = 3
  eRPT_Laster = 4
  eLastKombinationer = 5
End Enum
''' <summary>
''' Numbering runs through the mur positions from 100 down to 0, then the bpl positions from 0 up to
''' 100, so values 4 and 5 are the two 0 positions.
''' </summary>
Public Enum enumSnitt
  eSnitt_mur_100 = 0
  eSnitt_mur_75 = 1
  eSnitt_mur_50 = 2
  eSnitt_mur_25 = 3
  eSnitt_mur_0 = 4
  eSnitt_bpl_0 = 5
  eSnitt_Bpl_25 = 6
  eSnitt_Bpl_50 = 7
  eSnitt_Bpl_75 = 8
  eSnitt_bpl_100 = 9
End Enum
