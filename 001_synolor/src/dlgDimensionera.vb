' Shows one grid row per section, with four editable numeric columns and four read-only result
' columns. When the form is shown, the grid is rebuilt and filled from cyraDex.Construction. Every
' finished cell edit, recalculation or OK copies columns 0–3 back into Armering row by row. The
' recalc button writes the edits back, runs calc and refills the grid. Status is eBreak after
' showing and becomes eNext only through OK, so the caller can tell an accepted dialog from a
' dismissed one.
Imports cae.Regneark

Public Class dlgDimensionera : Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to eBreak each time the form is shown and to eNext by OK; the caller reads it through
    ''' Status.
    ''' </summary>
    Private m_Status As enumDialogStatus

        Public Sub New()
            ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Builds the grid layout on load; Shown runs Grid_Init again before filling data.
    ''' </summary>
    Private Sub dlgDimensionera_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid_Init()
    End Sub
    ''' <summary>
    ''' Lays out an 8-column by 200-row grid; the row count is fixed regardless of how many sections
    ''' exist.
    ''' </summary>
    Private Sub Grid_Init()

        Dim clabel(7) As String
        clabel(0) = "Asok brott [mm²]"
        clabel(1) = "Asuk brott  [mm²]"
        clabel(2) = "Asok bruks  [mm²]"
        clabel(3) = "Asuk bruks  [mm²]"
        clabel(4) = "Utn grad"
        clabel(5) = "Sigma,fcc [MPa]"
        clabel(6) = "Sigma,fst  [MPa]"
        clabel(7) = "wk [mm]"


        With GridEdit
            .CornerLabel = "Snitt"
            .NumberOfCols = 8
            .NumberOfRows = 200
            ' Every column starts as a numeric edit column aligned bottom-right; columns 4–7 are
            ' then switched to text display below.
            For intCol As Short = 0 To GridEdit.NumberOfCols - 1

                .CurrentCol = intCol
                .ColLabel = clabel(intCol)
                .ControlTyp = enumControlTyp.eEdittal
                .ColAlign = DataGridViewContentAlignment.BottomRight

                Select Case intCol
                    ' Editable inputs accept values from 0 to 999999 and show them as whole
                    ' numbers.
                    Case 0 To 3
                        .ColMinTal = 0
                        .ColMaxTal = 999999
                        .ColFormat = "###0"
                        .ColWidth = 50
                    Case 4
                        .ControlTyp = enumControlTyp.eText
                        .ColFormat = "#0.00"
                        .ColWidth = 40
                    Case 5, 6
                        .ControlTyp = enumControlTyp.eText
                        .ColFormat = "#0"
                        .ColWidth = 55
                    Case 7
                        .ControlTyp = enumControlTyp.eText
                        .ColFormat = "#0.00"
                        .ColWidth = 40

                End Select

            Next
            .ColumnHeaderLines = enumColumnHeaderLines.e3linesoftext
            .SetRowHeight(18)
            .Adjust(20)
            .SetRowLabels()
            .SetFrmSize(Me, btnReCalc, OKButton, 12)
            ' Columns 4–7 only display calculated results, so they are locked and greyed out to
            ' show they cannot be edited.
            .Columns(4).ReadOnly = True
            .Columns(4).DefaultCellStyle.BackColor = Color.LightGray
            .Columns(5).ReadOnly = True
            .Columns(5).DefaultCellStyle.BackColor = Color.LightGray
            .Columns(6).ReadOnly = True
            .Columns(6).DefaultCellStyle.BackColor = Color.LightGray
            .Columns(7).ReadOnly = True
            .Columns(7).DefaultCellStyle.BackColor = Color.LightGray

            OKButton.Text = cyraDex.frm.OKButtonCaptionStang
        End With

    End Sub
    ''' <summary>
    ''' Writes all rows back after each edit, so the model follows the grid without running a
    ''' recalculation.
    ''' </summary>
    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit
        GetDataFromGrid()
    End Sub

    Private Sub dlgDimensionera_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Grid_Init()
        SetDataToGridEdit()
        ' Reset after filling, so closing the dialog without OK leaves the status as eBreak.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        GetDataFromGrid()
        ' Hide keeps the form instance alive, so the caller can still read Status afterwards.
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnReCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReCalc.Click
        ' Edits must reach Armering before calc runs, and the grid is refilled afterwards so the
        ' result columns show the new values.
        GetDataFromGrid()
        cyraDex.Construction.calc()
        SetDataToGridEdit()
    End Sub
    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set

    End Property
    ''' <summary>
    ''' Fills the grid from the model: the stored input values go to columns 0–3, and the four
    ''' values from Resultat2ax go to columns 4–7.
    ''' </summary>
    Private Sub SetDataToGridEdit()
        Dim sngAsokBrott As Single
        Dim sngAsukBrott As Single
        Dim sngAsokBruks As Single
        Dim sngAsukBruks As Single
        ' Armering rows are zero-based, while Resultat2ax is passed intSnitt + 1.
        For intSnitt As Short = 0 To cyraDex.Construction.Snittkrafter.antal - 1
            cyraDex.Construction.Armering.Load(intSnitt)
            cyraDex.Construction.Resultat2ax(intSnitt + 1, sngAsokBrott, sngAsukBrott, sngAsokBruks, sngAsukBruks)
            For intCol As Short = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentRow = intSnitt
                GridEdit.CurrentCol = intCol
                Select Case intCol
                    Case 0
                        GridEdit.Num = cyraDex.Construction.Armering.AsokBrott.numbase
                    Case 1
                        GridEdit.Num = cyraDex.Construction.Armering.AsukBrott.numbase
                    Case 2
                        GridEdit.Num = cyraDex.Construction.Armering.AsokBruks.numbase
                    Case 3
                        GridEdit.Num = cyraDex.Construction.Armering.AsukBruks.numbase
                    Case 4
                        GridEdit.Num = sngAsokBrott
                    Case 5
                        GridEdit.Num = sngAsukBrott
                    Case 6
                        GridEdit.Num = sngAsokBruks
                    Case 7
                        ' Scaled by 1000 before display; for example, 0.00025 shows as 0.25 with
                        ' the "#0.00" format.
                        GridEdit.Num = sngAsukBruks * 1000
                End Select

            Next

        Next

    End Sub
    ''' <summary>
    ''' Copies the editable columns of every grid row into Armering, then refreshes its derived
    ''' parameters once at the end.
    ''' </summary>
    Private Sub GetDataFromGrid()
        Dim intRow As Short = 0
        ' Reads rows until eof reports the end of the data, not the full 200 rows.
        Do Until GridEdit.eof(intRow)
            cyraDex.Construction.Armering.Load(intRow)
            For intCol As Short = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentCol = intCol
                Select Case intCol
                    Case 0
                        cyraDex.Construction.Armering.AsokBrott.numbase = GridEdit.Num
                    Case 1
                        cyraDex.Construction.Armering.AsukBrott.numbase = GridEdit.Num
                    Case 2
                        cyraDex.Construction.Armering.AsokBruks.numbase = GridEdit.Num
                    Case 3
                        cyraDex.Construction.Armering.AsukBruks.numbase = GridEdit.Num
                End Select

            Next
            ' Each row is saved separately after its four values are assigned.
            cyraDex.Construction.Armering.Save(intRow)
            intRow += 1
        Loop
        ' Called once after all rows have been saved, not once per row.
        cyraDex.Construction.Armering.SetIndataParam()
    End Sub

End Class
