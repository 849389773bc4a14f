' Shows the load-combination factors held by the shared Comb object in an editable grid, and lets
' the user link, save or print them as a CSV file. Each combination is one row with sixteen factor
' columns. Grid_Init runs at Load and builds the columns and row labels from Comb.Antal. Shown
' then fills the cells through SetDataToGridEdit. GetDataFromGrid writes the cells back into Comb
' after every cell edit, before each save and when OK or Backa is pressed. Comb exposes one
' combination at a time, so both copy methods set Comb.Current for each row before touching its
' properties.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class dlgLastKombinationer
#Region "Declarations"
    ''' <summary>
    ''' Reset to eBreak each time the dialog is shown. Only OK (eNext) and Backa (ePrevious) change
    ''' it, so closing the dialog any other way leaves eBreak for the caller to read through Status.
    ''' </summary>
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' Becomes True only after a CSV file has been linked and read through the menu. Nothing in
    ''' this class sets it back to False.
    ''' </summary>
    Private m_FileRead As Boolean = False
#End Region
    Private Sub dlgLastKombinationer_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Grid_Init()
    End Sub
    ''' <summary>
    ''' Syncing on every finished cell edit keeps Comb current even if the dialog is closed without
    ''' OK or Backa.
    ''' </summary>
    Private Sub dlgLastKombinationer_GridEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles GridEdit.CellEndEdit
        GetDataFromGrid()
    End Sub

    Private Sub dlgLastKombinationer_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Set here rather than at declaration so a status left over from an earlier showing of the
        ' dialog does not carry over.
        m_Status = enumDialogStatus.eBreak
        cyraDex.frm.SetOkAndBackaButton(Me.OKButton, Me.btnBacka, Nothing)

        ' Init
        lblFil.Text = cyraDex.Construction.Lasteffekt.LastKomb.Comb.FilePath
        ' Load runs before Shown, so Grid_Init has already created the rows and columns that this
        ' fills.
        SetDataToGridEdit()
    End Sub
    Private Sub mnuArkiv_KopplaLastkombinationsfil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_KopplaLastkombinationsfil.Click
        ' An empty return is treated as no file chosen. Only a non-empty path leads to reading the
        ' CSV, relabelling and refreshing the grid, and setting m_FileRead.
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.FilePath = cyraDex.stdfrmFileNameSet("Lastkombinationer", "Alla filer(*.csv)|*.csv")
        If cyraDex.Construction.Lasteffekt.LastKomb.Comb.FilePath <> "" Then
            cyraDex.Construction.Lasteffekt.LastKomb.Comb.GetValuesFromCsvFile()
            ' Init
            lblFil.Text = cyraDex.Construction.Lasteffekt.LastKomb.Comb.FilePath

            ' Uppdatera skärmen
            SetDataToGridEdit()
            m_FileRead = True
        End If
    End Sub
    Private Sub mnuArkiv_SparaLastkombinationsfil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_SparaLastkombinationsfil.Click
        ' Set current values in LastKomb kl
        GetDataFromGrid()
        ' Writes to whatever FilePath is currently linked, after the grid values have been pushed
        ' into Comb.
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.SetValuesToCsvFile()
    End Sub
    Private Sub mnuArkiv_SparaLastkombinationsfilSom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_SparaLastkombinationsfilSom.Click
        ' Set current values in LastKomb kl
        GetDataFromGrid()
        ' The grid values are already in Comb before the user picks a path, so cancelling still
        ' leaves Comb updated but writes nothing.
        Dim sPath As String = cyraDex.stdfrmFileNameGet("Lastkombinationer", "Alla filer(*.csv)|*.csv")
        If sPath <> "" Then
            cyraDex.Construction.Lasteffekt.LastKomb.Comb.FilePath = sPath
            cyraDex.Construction.Lasteffekt.LastKomb.Comb.SetValuesToCsvFile()
            lblFil.Text = cyraDex.Construction.Lasteffekt.LastKomb.Comb.FilePath
        End If
    End Sub
    Private Sub mnuArkiv_SkrivUt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_SkrivUt.Click
        ' The report type is set before the shared preview dialog is opened, so the preview builds
        ' the load-combination report.
        cyraDex.Construction.ReportType = enumReportType.eLastkombinationer
        Call synolorPrintPreviewDialog.PreViewReport(Me, 10)
    End Sub

#Region "Grid"

    ''' <summary>
    ''' Sizes the grid from Comb.Antal and sets the sixteen numeric columns and the row labels. It
    ''' runs once, at Load.
    ''' </summary>
    Private Sub Grid_Init()
        Dim Columncount As Integer
        Dim Antal As Short = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Antal

        ' Column labels join the three arrays index by index, with spaces between. For example,
        ' column 4 becomes "ULS Bb_da2 max", and column 0 becomes "EQU  max" because its Hd2 entry
        ' is empty. Each array needs sixteen entries in the same order as the Select Case branches
        ' in both copy methods.
        Dim Hd1() As String = {"EQU", "EQU", "ULS", "ULS", "ULS", "ULS", "ULS", "ULS", "SLS", "SLS", "SLS", "SLS", "SLS", "SLS", "Olycks", "Olycks"}
        Dim Hd2() As String = {"", "", "Ba", "Ba", "Bb_da2", "Bb_da2", "Bb_da3", "Bb_da3", "K", "K", "F", "F", "QP", "QP", "", ""}
        Dim Hd3() As String = {"max", "min", "max", "min", "max", "min", "max", "min", "max", "min", "max", "min", "max", "min", "max", "min"}

        With GridEdit
            .NumberOfCols = 16
            .NumberOfRows = Antal
            .CornerLabel = "Lastkomb"

            .RowHeadersWidth = 180

            ' Neutral inställning
            .SetRowHeight(18)

            .ColumnHeaderLines = enumColumnHeaderLines.e3linesoftext

            ' Column settings apply to CurrentCol, so it has to be set before the label, type,
            ' range, format and width are assigned.
            For Columncount = 0 To .NumberOfCols - 1
                .CurrentCol = Columncount
                .ColLabel = Hd1(Columncount) & " " & Hd2(Columncount) & " " & Hd3(Columncount)
                .ControlTyp = enumControlTyp.eEdittal
                ' Edited values are limited to the range -99999 to 99999 and shown with two
                ' decimals.
                .ColMinTal = -99999.0!
                .ColMaxTal = 99999.0!
                .ColFormat = "#.00"

                .ColWidth = 48

            Next
            For RowCount As Integer = 0 To cyraDex.Construction.Lasteffekt.LastKomb.Comb.Antal - 1
                .CurrentRow = RowCount
                ' Selecting the combination through Current is what makes Beskrivning return that
                ' row's description. Current is left at the last row afterwards.
                cyraDex.Construction.Lasteffekt.LastKomb.Comb.Current = CShort(RowCount)
                .RowLabel = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Beskrivning
            Next

            ' The grid is fitted first, then the form is resized around it and the two buttons,
            ' with 5 extra pixels of height.
            .Adjust(20)
            .SetFrmSize(Me, Me.btnBacka, Me.OKButton, 25)
            Me.Height = Me.Height + 5
        End With
    End Sub
#End Region

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click

        ' Edits are saved into Comb before the form hides, so the caller sees the values whichever
        ' button was used.
        GetDataFromGrid()

        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(sender As Object, e As EventArgs) Handles btnBacka.Click
        GetDataFromGrid()

        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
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
    ''' Lets the caller tell whether a new combination file was read during this dialog session.
    ''' </summary>
    Public ReadOnly Property FileRead() As Boolean
        Get
            Return m_FileRead
        End Get
    End Property

#Region "lastkombinationer"
    ''' <summary>
    ''' Copies every combination into its grid row. Column k always maps to the same Comb property,
    ''' so, for example, row 2, column 3 gets combination 2's Last_Faktor_ULS_Ba_Min. Rows are
    ''' counted by Comb.Antal.
    ''' </summary>
    Private Sub SetDataToGridEdit()
        With GridEdit
            For t As Integer = 0 To cyraDex.Construction.Lasteffekt.LastKomb.Comb.Antal - 1
                cyraDex.Construction.Lasteffekt.LastKomb.Comb.Current = CShort(t)
                .CurrentRow = t

                For k As Integer = 0 To .NumberOfCols - 1
                    .CurrentCol = k

                    ' This column-to-property mapping must stay identical to the one in
                    ' GetDataFromGrid, or saved values land in the wrong factor.
                    Select Case k
                        Case 0
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_EQU_Max
                        Case 1
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_EQU_Min
                        Case 2
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_ULS_Ba_Max
                        Case 3
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_ULS_Ba_Min
                        Case 4
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_ULS_Bb_da2_Max
                        Case 5
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_ULS_Bb_da2_Min
                        Case 6
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_Bb_da3_Max
                        Case 7
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_Bb_da3_Min
                        Case 8
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_K_Max
                        Case 9
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_K_Min
                        Case 10
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_F_Max
                        Case 11
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_F_Min
                        Case 12
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_QP_Max
                        Case 13
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_QP_Min
                        Case 14
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_Olycks_Max
                        Case 15
                            .Num = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_Olycks_Min
                    End Select
                Next k
            Next t
        End With
    End Sub
    ''' <summary>
    ''' Writes each cell's .Num into the Comb property that SetDataToGridEdit read it from. The row
    ''' count here comes from the grid's eof test, not from Comb.Antal.
    ''' </summary>
    Private Sub GetDataFromGrid()
        With GridEdit
            Dim RowCount As Short = 0
            ' The loop ends when eof reports RowCount past the last grid row. A grid with zero
            ' rows writes nothing.
            Do While Not .eof(RowCount)
                cyraDex.Construction.Lasteffekt.LastKomb.Comb.Current = RowCount

                For Col As Short = 0 To .NumberOfCols - 1
                    .CurrentCol = Col

                    Select Case Col
                        Case 0
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_EQU_Max = .Num
                        Case 1
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_EQU_Min = .Num
                        Case 2
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_ULS_Ba_Max = .Num
                        Case 3
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_ULS_Ba_Min = .Num
                        Case 4
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_ULS_Bb_da2_Max = .Num
                        Case 5
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_ULS_Bb_da2_Min = .Num
                        Case 6
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_Bb_da3_Max = .Num
                        Case 7
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_Bb_da3_Min = .Num
                        Case 8
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_K_Max = .Num
                        Case 9
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_K_Min = .Num
                        Case 10
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_F_Max = .Num
                        Case 11
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_F_Min = .Num
                        Case 12
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_QP_Max = .Num
                        Case 13
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_SLS_QP_Min = .Num
                        Case 14
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_Olycks_Max = .Num
                        Case 15
                            cyraDex.Construction.Lasteffekt.LastKomb.Comb.Last_Faktor_Olycks_Min = .Num
                    End Select
                Next
                ' CShort keeps the counter a Short, matching the type that Comb.Current is
                ' assigned.
                RowCount = CShort(RowCount + 1)
            Loop

        End With
    End Sub
#End Region

End Class
