Public Class clsCalc

    Private m_ReportType As enumReportType = enumReportType.eRapport

    ''' <summary>
    ''' Program id passed to the Ec3 report.
    ''' </summary>
    Private lPrgId As Integer = 301    'clsSteelApp.PrgId
    Public WriteOnly Property ReportType() As enumReportType
        Set(ByVal value As enumReportType)
            m_ReportType = value
        End Set
    End Property

    Public Sub Analys()
        Calc()
    End Sub

    Public Sub Calc()
        ' Always reads the current input and section through cyraDex, not through fields of
        ' this class.
        Call CalcEc301(cyraDex.Construction.InputData, cyraDex.Construction.Section)
    End Sub

    Public Sub Report()
        cyraDex.Construction.ec3.Report(lPrgId, cyraDex.Construction.AntalSnitt, cyraDex.Construction.InputData, cyraDex.Construction.Section)
    End Sub
End Class
