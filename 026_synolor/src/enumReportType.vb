''' <summary>
''' Four report choices numbered 0 to 3, with eRapport as the default value 0.
''' </summary>
Public Enum enumReportType
    eRapport = 0
    eStatikRapport = 1
    eStalRapport = 2
    eTraRapport = 3
End Enum
