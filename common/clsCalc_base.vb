''' <summary>
''' Base of a program's clsCalc (Construction.Calculate): Calc runs the program's calculation and
''' ReportType chooses what its Report writes.
''' </summary>
Public Class clsCalc_base
    Protected m_ReportType As enumReportType
    ''' <summary>Handed on by clsCalc to the section check.</summary>
    Protected m_Alpha As Single = 1

    Public Overridable Sub Calc()
    End Sub

    Public Property ReportType() As enumReportType
        Get
            Return m_ReportType
        End Get
        Set(ByVal value As enumReportType)
            m_ReportType = value
        End Set
    End Property
End Class
