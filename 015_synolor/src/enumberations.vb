''' <summary>
''' Declares enumerations, each a closed set of named constants. Only enumLinjeTjocklek gives
''' explicit values; every other member is numbered from zero in declaration order, so reordering or
''' inserting members renumbers those after it.
''' </summary>
Public Enum enumLanguage
    En
    Sv
End Enum

Public Enum enumRapportTyp
    eRPT_Indata_Resultat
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

Public Enum enumLicensStatus
    eLicenseOk
    eLicenseExpiresSoon
    eLicenseExpired
    eLicenseNotForThisApplication
End Enum

''' <summary>
''' The explicit values 1, 3 and 5 replace the default 0, 1 and 2, so an integer of 0 or 2 matches
''' no member, and converting a member yields its own number.
''' </summary>
Public Enum enumLinjeTjocklek
    efin = 1
    etjock = 3
    egrov = 5
End Enum


''' <summary>
''' eNyttigLast_Snozon_10 is 0 and eNyttigLast_A_Bjalklag is 9; eNyttigLast_B_Kontorslokaler_4KN
''' sits at 15 and raises every later member by one.
''' </summary>
Public Enum enumNyttigLastRad
    eNyttigLast_Snozon_10
    eNyttigLast_Snozon_15
    eNyttigLast_Snozon_20
    eNyttigLast_Snozon_25
    eNyttigLast_Snozon_30
    eNyttigLast_Snozon_35
    eNyttigLast_Snozon_40
    eNyttigLast_Snozon_45
    eNyttigLast_Snozon_50
    eNyttigLast_A_Bjalklag
    eNyttigLast_A_Trappor
    eNyttigLast_A_Balkonger
    eNyttigLast_A_Vindsbjalklag_I
    eNyttigLast_A_Vindsbjalklag_II
    eNyttigLast_B_Kontorslokaler
    eNyttigLast_B_Kontorslokaler_4KN ' nov 2022, Addtiv laster
    eNyttigLast_B_Kontorslokaler_5KN ' nov 2022, Addtiv laster
    eNyttigLast_B_Kontorslokaler_5_5KN ' nov 2022, Addtiv laster

    eNyttigLast_C1_Utrymmen_bord
    eNyttigLast_C2_Utrymmen_fasta_sittplatser
    eNyttigLast_C3_Utrymmen_manniskor_rorelse
    eNyttigLast_C4_Utrymmen_fysiska_aktiviteter
    eNyttigLast_C5_Utrymmen_folksamlingar

    eNyttigLast_D1_Lokaler_detaljhandel
    eNyttigLast_D2_Lokaler_varuhus ' nov 2022, Addtiv laster
    eNyttigLast_D10_Handel

    eNyttigLast_E_Lagerutrymmen
    eNyttigLast_E_Teknikutrymmen ' nov 2022, Addtiv laster
    eNyttigLast_E_Flaktrum ' nov 2022, Addtiv laster

    eNyttigLast_F_Garage

    eNyttigLast_G_Torgbjalklag ' nov 2022, Addtiv laster

    ''' <summary>
    ''' These last three members take the values 31, 32 and 33.
    ''' </summary>
    eNyttigLast_Projektunik_a
    eNyttigLast_Projektunik_b
    eNyttigLast_Projektunik_c
End Enum
