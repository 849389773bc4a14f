''' <summary>
''' The model of Lastnedräkning (caeEc101): the storeys with their dead and imposed loads and the
''' design loads that each storey carries (Lastnedrakning).
''' </summary>
Public Class clsEc101

    Public Lastnedrakning As New clsLastnedrakning
    ''' <summary>
    ''' The program draws no diagrams: the print preview reads Graphics.PageNumbers, which stays
    ''' empty, so the report has text pages only.
    ''' </summary>
    Public Graphics As New clsGraphics

    ''' <summary>
    ''' Runs after every dialog and every change of annex: recalculates and stores the input for
    ''' Spara.
    ''' </summary>
    Public Sub Modifierad()
        Lastnedrakning.Calc()
        Lastnedrakning.SetIndataParam()
    End Sub

    Public Sub SetIndataParam()
        Lastnedrakning.SetIndataParam()
    End Sub

    ''' <summary>
    ''' The report shows the results of the last Calc, so a file just read is calculated at once.
    ''' </summary>
    Public Sub GetIndataParam()
        Lastnedrakning.GetIndataParam()
        Lastnedrakning.Calc()
    End Sub

    Public Sub Report()
        Lastnedrakning.Report.Report()
    End Sub

End Class
