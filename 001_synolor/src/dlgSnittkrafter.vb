' Shows a dialog where the user edits a table of section forces in the grid control. There are six
' columns: axial force and moments about y and z, first for ULS and then for SLS. On Shown, the
' rows stored in cyraDex.Construction.Snittkrafter are copied into the grid. After every cell
' edit, and again when OK or back is pressed, the whole grid is copied back into that store. The
' caller reads Status to learn which button closed the dialog.
Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Public Class dlgSnittkrafter
    Inherits System.Windows.Forms.Form

    Private Sub dlgSnittkrafter_Load( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles MyBase.Load
        ' Index i of this array labels grid column i. The vbCr puts the unit on a second header
        ' line, which is why the header is set to two lines of text below.
        Dim colLabel(5) As String
        colLabel(0) = "NEd ULS" & vbCr & "[kN]"
        colLabel(1) = "MEy ULS" & vbCr & "[kNm]"
        colLabel(2) = "MEdz ULS" & vbCr & "[kNm]"
        colLabel(3) = "NEd SLS" & vbCr & "[kN]"
        colLabel(4) = "MEdy SLS" & vbCr & "[kNm]"
        colLabel(5) = "MEdz SLS" & vbCr & "[kNm]"
        With GridEdit
            .CornerLabel = "Snitt"
            .NumberOfCols = 6
            .NumberOfRows = 200
            Dim i As Int16
            ' CurrentCol chooses which column the following Col properties apply to. Every column
            ' accepts numbers from -999999.9 to 999999.9, shown with one decimal.
            For i = 0 To .NumberOfCols - 1
                .CurrentCol = i
                .ColLabel = colLabel(i)
                .ControlTyp = enumControlTyp.eEdittal
                .ColMinTal = -999999.9!
                .ColMaxTal = 999999.9!
                .ColFormat = "####0.0"
                .ColWidth = 65
            Next i
            .ColumnHeaderLines = enumColumnHeaderLines.e2linesoftext
            .Adjust(20)
            .SetRowLabels()
            .SetRowHeight(18)
            .SetFrmSize(Me, Me.btnBacka, Me.OKButton, 12)
        End With
    End Sub
    Private Sub GridEdit_CellEndEdit( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles GridEdit.CellEndEdit
        ' Each finished edit writes the whole grid back to the store, not only the edited cell.
        Call GetDataFromGrid()
    End Sub
    Private Sub dlgSnittkrafter_Shown( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) _
        Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        'Setja data úr CAEConstruction til grid...
        Call SetDataToGridEdit()
        ' This is set only once the dialog is shown. If the dialog is left without OK or back,
        ' Status stays eBreak.
        m_Status = enumDialogStatus.eBreak
    End Sub
    Private Sub OKButton_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles OKButton.Click
        ' The grid is saved before the dialog is hidden, so the caller sees the edited values. The
        ' status is set after Hide.
        Call GetDataFromGrid()
        Call Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles btnBacka.Click
        Call GetDataFromGrid()
        Call Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' The caller can also reset this value before showing the dialog again.
    ''' </summary>
    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property
    Private Sub mnuFileOpen_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs)

    End Sub
    Private Sub SetDataToGridEdit()
        ' Dataverkefnasafn...
        Dim radKounter As Short
        ' Load(radKounter) makes stored row radKounter current, and then each column reads its
        ' matching field. For example, row 2, column 4 gets SMdyBruks of stored row 2.
        For radKounter = 0 To cyraDex.Construction.Snittkrafter.antal - 1
            cyraDex.Construction.Snittkrafter.Load(radKounter)
            For i As Short = 0 To GridEdit.NumberOfCols - 1
                With GridEdit
                    .CurrentRow = radKounter
                    .CurrentCol = i
                    Select Case i
                        Case 0 : .Num = cyraDex.Construction.Snittkrafter.SNdBrott.num
                        Case 1 : .Num = cyraDex.Construction.Snittkrafter.SMdyBrott.num
                        Case 2 : .Num = cyraDex.Construction.Snittkrafter.SMdzBrott.num
                        Case 3 : .Num = cyraDex.Construction.Snittkrafter.SNdBruks.num
                        Case 4 : .Num = cyraDex.Construction.Snittkrafter.SMdyBruks.num
                        Case 5 : .Num = cyraDex.Construction.Snittkrafter.SMdzBruks.num
                    End Select
                End With
            Next i
        Next
    End Sub
    Private Sub GetDataFromGrid()
        ' Dataverkefnasafn...
        Dim radKounter As Short = 0
        ' Rows are read from 0 until eof reports the end. The six column values fill the store's
        ' fields, and then Save writes them as row radKounter.
        While Not GridEdit.eof(radKounter)
            With GridEdit
                For i As Short = 0 To .NumberOfCols - 1
                    .CurrentCol = i
                    Select Case i
                        Case 0 : cyraDex.Construction.Snittkrafter.SNdBrott.num = GridEdit.Num
                        Case 1 : cyraDex.Construction.Snittkrafter.SMdyBrott.num = GridEdit.Num
                        Case 2 : cyraDex.Construction.Snittkrafter.SMdzBrott.num = GridEdit.Num
                        Case 3 : cyraDex.Construction.Snittkrafter.SNdBruks.num = GridEdit.Num
                        Case 4 : cyraDex.Construction.Snittkrafter.SMdyBruks.num = GridEdit.Num
                        Case 5 : cyraDex.Construction.Snittkrafter.SMdzBruks.num = GridEdit.Num
                    End Select
                Next i
                cyraDex.Construction.Snittkrafter.Save(radKounter)
            End With

            radKounter = radKounter + 1
        End While
        ' The stored count becomes the number of rows read. If eof is true at row 5, antal becomes
        ' 5, so any earlier extra rows fall outside the count.
        cyraDex.Construction.Snittkrafter.antal = radKounter
        ' This runs only after the rows and the count have been updated.
        cyraDex.Construction.Snittkrafter.SetIndataParam()
    End Sub
End Class
