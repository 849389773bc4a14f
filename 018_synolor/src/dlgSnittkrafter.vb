' A modal-style editor for the section-force list. Load lays out six numeric columns over 200
' rows, and Shown copies the list into the grid. OK and Backa both read the grid back into a
' rebuilt list, send it to InputParam, hide the form and record which way the user left. The
' caller reads the outcome through Status, which stays eBreak if neither button is pressed.
Option Strict Off
Option Explicit On
''' <summary>
''' Snittkrafter: one row per section with NEd and MEd at the ultimate and the serviceability
''' limit state, the section's height and the normal force's eccentricity. The rows fill
''' cyraDex.Construction.Snittkrafter.list.
''' </summary>
Public Class dlgSnittkrafter
    Inherits System.Windows.Forms.Form

    Private Sub dlgSnittkrafter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Six labels, one per column, in the order of clsInputSectionForcesList.Report.
        Dim colLabel(5) As String
        colLabel(0) = "NEd ULS" & vbCr & "[kN]"
        colLabel(1) = "MEd ULS" & vbCr & "[kNm]"
        colLabel(2) = "NEd SLS" & vbCr & "[kN]"
        colLabel(3) = "MEd SLS" & vbCr & "[kNm]"
        colLabel(4) = "Höjd" & vbCr & "[mm]"
        colLabel(5) = "Nexc" & vbCr & "[mm]"
        With GridEdit
            .CornerLabel = "Snitt"
            .NumberOfCols = 6
            .NumberOfRows = 200
            Dim i As Int16
            For i = 0 To .NumberOfCols - 1
                .CurrentCol = i
                .ColLabel = colLabel(i)
                .ControlTyp = enumControlTyp.eEdittal
                .ColWidth = 65
                ' Columns 0–3 hold forces and moments. Columns 4 and 5 hold height and
                ' eccentricity, matching the field order used in SetDataToGridEdit and
                ' GetDataFromGrid.
                If i < 4 Then
                    .ColMinTal = -999999.9!
                    .ColMaxTal = 999999.9!
                    .ColFormat = "####0.0"
                Else
                    ' Height and eccentricity are entered in mm and kept in m.
                    .ColConvert2mm = True
                    ' Height cannot be negative, so its minimum is 0, while eccentricity is
                    ' signed. The mm limits equal the clsInputSectionForces limits times 1000.
                    .ColMinTal = If(i = 4, 0, -9900)
                    .ColMaxTal = If(i = 4, 9990, 9900)
                    .ColFormat = "###0"
                End If
            Next i
            .ColumnHeaderLines = enumColumnHeaderLines.e2linesoftext
            .Adjust(20)
            .SetRowLabels()
            .SetRowHeight(18)
            .SetFrmSize(Me, Me.btnBacka, Me.OKButton, 12)
        End With
        ToolTipText.SetToolTip(GridEdit, cyraDex.Construction.Tvarsnitt.Nexc_ToolTipText())
    End Sub

    Private Sub dlgSnittkrafter_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Set up before the grid is filled, so the buttons are ready when the data appears.
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Call SetDataToGridEdit()
        ' This is the default outcome until OK or Backa replaces it, so a form closed any other
        ' way reports eBreak.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Call GetDataFromGrid()
        Call Me.Hide()
        ' Hide runs before the status is set. The caller therefore sees eNext only after the data
        ' has been saved.
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        ' Going back also saves the grid, so edits are kept in both directions.
        Call GetDataFromGrid()
        Call Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Private m_Status As enumDialogStatus
    Private ToolTipText As New ToolTip
    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    Private Sub SetDataToGridEdit()
        ' Clearing first ensures that a shorter list leaves no old values in the rows below it.
        GridEdit.Clear()
        Dim rad As Integer = 0
        ' The grid row comes from the position in the list, not from irad.
        For Each force As clsInputSectionForces In cyraDex.Construction.Snittkrafter.list
            With GridEdit
                .CurrentRow = rad
                .CurrentCol = 0 : .Num = force.NEdULS.num
                .CurrentCol = 1 : .Num = force.MEdULS.num
                .CurrentCol = 2 : .Num = force.NEdSLS.num
                .CurrentCol = 3 : .Num = force.MEdSLS.num
                .CurrentCol = 4 : .Num = force.h.num
                .CurrentCol = 5 : .Num = force.en.num
            End With
            rad = rad + 1
        Next
    End Sub

    ''' <summary>
    ''' Rows are read from row 0 until the first empty row, so rows below a gap are not saved.
    ''' </summary>
    Private Sub GetDataFromGrid()
        Dim rad As Integer = 0
        Dim force As clsInputSectionForces
        ' The list is rebuilt from scratch, so rows removed in the grid disappear from the model.
        cyraDex.Construction.Snittkrafter.list.Clear()
        While Not GridEdit.eof(rad)
            force = New clsInputSectionForces
            ' Rows are renumbered consecutively from 0, so after saving, irad always equals the
            ' grid row.
            force.irad = rad
            With GridEdit
                .CurrentCol = 0 : force.NEdULS.num = .Num
                .CurrentCol = 1 : force.MEdULS.num = .Num
                .CurrentCol = 2 : force.NEdSLS.num = .Num
                .CurrentCol = 3 : force.MEdSLS.num = .Num
                .CurrentCol = 4 : force.h.num = .Num
                .CurrentCol = 5 : force.en.num = .Num
            End With
            cyraDex.Construction.Snittkrafter.Add(force)
            rad = rad + 1
        End While
        ' Runs after every row has been added, so InputParam receives the complete new list in one
        ' pass.
        cyraDex.Construction.Snittkrafter.SetIndataParam()
    End Sub
End Class
