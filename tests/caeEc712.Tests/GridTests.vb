Imports System.Globalization
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit
Imports synolor

' The grid editing rules of clsGridViewEdit, set up as dlgLaster's Grid_Init sets it up.
Public Class GridTests
    ''' <summary>
    ''' Column settings apply to CurrentCol, so the loop selects each column before setting its
    ''' type, range and format.
    ''' </summary>
    Private Shared Function LastGrid(ByVal frm As Form) As clsGridViewEdit
        Dim grid As New clsGridViewEdit
        frm.Controls.Add(grid)
        With grid
            ' NumberOfCols 0 empties the grid, so the combo added next becomes column 0 and
            ' NumberOfCols 6 adds five columns after it.
            .NumberOfCols = 0
            Dim cmb As New DataGridViewComboBoxColumn
            cmb.Items.AddRange("Brottstadie", "Bruksstadie", "Sättning")
            .Columns.Add(cmb)
            .NumberOfCols = 6
            ' Twenty rows, 0 to 19, so eof(20) lies just past the last one.
            .NumberOfRows = 20
            For kol As Integer = 1 To 5
                .CurrentCol = kol
                .ControlTyp = enumControlTyp.eEdittal
                .ColMinTal = -99999.9
                .ColMaxTal = 99999.9
                .ColFormat = "####0.0"
            Next
        End With
        Return grid
    End Function

    <Fact>
    Public Sub ComboAddedAfterNumberOfColsZeroStaysColumn0()
        Using frm As New Form
            Dim grid As clsGridViewEdit = LastGrid(frm)
            Assert.Equal(6, grid.NumberOfCols)
            Assert.IsType(Of DataGridViewComboBoxColumn)(grid.Columns(0))
            Assert.False(TypeOf grid.Columns(1) Is DataGridViewComboBoxColumn)
        End Using
    End Sub

    <Fact>
    Public Sub EofAtFirstEmptyRowAndMakesTheRowCurrent()
        Using frm As New Form
            Dim grid As clsGridViewEdit = LastGrid(frm)
            For rad As Integer = 0 To 1
                grid.CurrentRow = rad
                grid.CurrentCol = 0
                grid.Txt = "Bruksstadie"
                grid.CurrentCol = 3
                grid.Num = 60 + rad
            Next
            ' eof(1) is False because row 1 holds data; it also makes row 1 current, so Num reads
            ' row 1 of column 3, which is 61.
            Assert.False(grid.eof(1))
            Assert.Equal(61.0!, grid.Num)
            ' Row 2 is the first empty row: eof is True and Num of that row reads 0.
            Assert.True(grid.eof(2))
            Assert.Equal(0.0!, grid.Num)
            ' Row 20 lies past the last row, so it is eof as well.
            Assert.True(grid.eof(20))
        End Using
    End Sub

    <Fact>
    Public Sub NumberOutsideColMinTalColMaxTalIsRefused()
        ' sv-SE gives a decimal comma, so the stored 12.5 is shown as 12,5.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("sv-SE")
        clsfrm.bWindowsform = False
        Using frm As New Form
            Dim grid As clsGridViewEdit = LastGrid(frm)
            frm.Show()
            ' grid(1, 0) is column 1, row 0, a number column limited to -99999.9 to 99999.9.
            grid.CurrentCell = grid(1, 0)
            grid.BeginEdit(True)
            grid.EditingControl.Text = "120000"
            ' 120000 is above ColMaxTal, so EndEdit returns False and the cell stays in edit mode
            ' for the next text.
            Assert.False(grid.EndEdit())
            ' Typed with a point, 12.5 is still accepted under sv-SE.
            grid.EditingControl.Text = "12.5"
            Assert.True(grid.EndEdit())
            grid.CurrentRow = 0
            grid.CurrentCol = 1
            Assert.Equal("12,5", grid.Txt)
            Assert.Equal(12.5!, grid.Num)
        End Using
    End Sub

    <Fact>
    Public Sub Convert2mmShowsAndChecksMillimetres()
        Thread.CurrentThread.CurrentCulture = New CultureInfo("sv-SE")
        clsfrm.bWindowsform = False
        Using frm As New Form
            Dim grid As clsGridViewEdit = LastGrid(frm)
            grid.CurrentCol = 2
            ' Convert2mm applies to column 2, made current above; ColMinTal and ColMaxTal stay in
            ' metres.
            grid.ColConvert2mm = True
            grid.ColMinTal = 0
            grid.ColMaxTal = 1
            grid.ColFormat = "0"
            grid.CurrentRow = 0
            grid.Num = 0.25
            ' 0.25 m is shown as 250 mm with format 0.
            Assert.Equal("250", grid.Txt)
            frm.Show()
            grid.CurrentCell = grid(2, 0)
            grid.BeginEdit(True)
            grid.EditingControl.Text = "1200"
            ' 1200 mm is 1.2 m, above ColMaxTal 1, and is refused; 800 mm is then stored as 0.8.
            Assert.False(grid.EndEdit())
            grid.EditingControl.Text = "800"
            Assert.True(grid.EndEdit())
            Assert.Equal(0.8!, grid.Num)
        End Using
    End Sub

    <Fact>
    Public Sub AutoAddRowsAddsRowsUpToCurrentRow()
        Using frm As New Form
            Dim grid As clsGridViewEdit = LastGrid(frm)
            grid.NumberOfRows = 0
            grid.CurrentRow = 4
            ' Without AutoAddRows, moving to row 4 of an empty grid adds no rows.
            Assert.Equal(0, grid.NumberOfRows)
            grid.AutoAddRows = True
            grid.CurrentRow = 4
            ' With it, rows 0 to 4 are added: five rows.
            Assert.Equal(5, grid.NumberOfRows)
        End Using
    End Sub
End Class
