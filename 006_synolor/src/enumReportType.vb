''' <summary>
''' A single report kind; eRapport takes the implicit value 0.
''' </summary>
Public Enum enumReportType
    eRapport
End Enum
