''' <summary>Anger vilket NAD dela av Eurocode som används.</summary>
Public Enum enumEcNad
    ''' <summary>Standardvärden</summary>
    eStd
    ''' <summary>Svenskt NAD EKS9</summary>
    eSweden_EKS9
    ''' <summary>Svenskt NAD EKS10</summary>
    eSweden_EKS10
    ''' <summary>Svenskt NAD EKS11</summary>
    eSweden_EKS11
    ''' <summary>Svenskt NAD EKS12</summary>
    eSweden_EKS12
    ''' <summary>Svenskt NAD BFS 2024:6</summary>
    eSweden_BFS2024_6
    ''' <summary>Norskt NAD E.2</summary>
    eNorway
    ''' <summary>Danskt NAD</summary>
    eDenmark
End Enum
''' <summary>
''' Denna carakteriserar indelningen av språkversionerna</summary>
Public Enum enumLanguage
    ''' <summary>
    ''' En is 0, so an unassigned language variable holds En. Add new languages after Sv so existing
    ''' numbers stay unchanged.
    ''' </summary>
    En
    Sv
End Enum
