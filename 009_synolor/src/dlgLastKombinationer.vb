' Shows and edits the max/min factor pairs held in the shared object
' cyraDex.Construction.Lasteffekt.LastKomb.comb, with one grid row per entry and 16 columns. Load
' lays out the grid, Shown fills it from comb, and the cell-edit, OK, Backa and save handlers copy
' the grid back into comb through GetDataFromGrid. comb.Current works as a cursor: every loop sets
' it before reading or writing that entry's factors. The File menu links a CSV file and reloads
' comb and the grid, saves to the current or a new path, or opens a print preview. Callers read
' Status to learn how the dialog was left and FileRead to learn whether a file was linked.
Option Strict Off
Option Explicit On
Public Class dlgLastKombinationer
#Region "dlgLastKombinationer_Windows_Form_Designer_generated_code"

	Public Sub New()
		MyBase.New()
        ' Cleared before InitializeComponent, so FileRead stays False until a linked file has been
        ' read in this dialog.
        m_FileRead = False

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

#End Region 

	''' <summary>
	''' Only builds the grid's shape and row labels; the values are filled later, in Shown.
	''' </summary>
	Private Sub dlgLastKombinationer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid_Init()
    End Sub

    ''' <summary>
    ''' Writes the whole grid back after every finished cell edit, so comb matches the screen even
    ''' if the dialog is left another way.
    ''' </summary>
    Private Sub dlgLastKombinationer_GridEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit
        GetDataFromGrid()
    End Sub
    Private Sub dlgLastKombinationer_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' eBreak is the default result; only OK or Backa replace it, so closing the window any
        ' other way leaves eBreak for the caller.
        m_Status = enumDialogStatus.eBreak
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)

        lblFil.Text = cyraDex.Construction.Lasteffekt.LastKomb.comb.FilePath
        SetDataToGridEdit()
    End Sub

    ''' <summary>
    ''' Reads whatever path the file dialog returns, even an empty one, but only refreshes the label
    ''' and grid and sets FileRead when the path is non-empty.
    ''' </summary>
    Private Sub mnuArkiv_KopplaLastkombinationsfil_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArkiv_KopplaLastkombinationsfil.Click
        cyraDex.Construction.Lasteffekt.LastKomb.comb.FilePath = cyraDex.stdfrmFileNameSet("Lastkombinationer", "Alla filer(*.csv)|*.csv")
        cyraDex.Construction.Lasteffekt.LastKomb.comb.GetValuesFromCsvFile()
        If cyraDex.Construction.Lasteffekt.LastKomb.comb.FilePath <> "" Then
            lblFil.Text = cyraDex.Construction.Lasteffekt.LastKomb.comb.FilePath

            SetDataToGridEdit()
            m_FileRead = True
        End If

    End Sub

    ''' <summary>
    ''' Gathers the grid first so that pending edits are part of what is written to comb.FilePath.
    ''' </summary>
    Private Sub mnuArkiv_SparaLastkombinationsfil_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArkiv_SparaLastkombinationsfil.Click

        GetDataFromGrid()
        cyraDex.Construction.Lasteffekt.LastKomb.comb.SetValuesToCsvFile()
    End Sub


    ''' <summary>
    ''' Cancelling the dialog (an empty path) exits after the grid is gathered, with FilePath and
    ''' the label unchanged.
    ''' </summary>
    Private Sub mnuArkiv_SparaLastkombinationsfilSom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArkiv_SparaLastkombinationsfilSom.Click
        GetDataFromGrid()
        Dim NewPath As String = cyraDex.stdfrmFileNameGet("Lastkombinationer", "Alla filer(*.csv)|*.csv")
        If NewPath = "" Then Exit Sub
        cyraDex.Construction.Lasteffekt.LastKomb.comb.FilePath = NewPath
        cyraDex.Construction.Lasteffekt.LastKomb.comb.SetValuesToCsvFile()
        lblFil.Text = cyraDex.Construction.Lasteffekt.LastKomb.comb.FilePath

    End Sub

    ''' <summary>
    ''' The report type is set on the shared Construction object before the preview opens.
    ''' </summary>
    Private Sub mnuArkiv_SkrivUt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArkiv_SkrivUt.Click
        cyraDex.Construction.ReportType = enumReportType.eLastKombinationer
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
    End Sub


    ''' <summary>
    ''' The row count is taken from comb.Antal once, here, and SetDataToGridEdit and GetDataFromGrid
    ''' rely on this row count later.
    ''' </summary>
    Private Sub Grid_Init()

        Dim NumbOflk As Short
        ' Each column header is built from three parts: group, subgroup and max/min.
        Dim ColLabel1(15) As String
        Dim ColLabel2(15) As String
        Dim ColLabel3(15) As String
        NumbOflk = cyraDex.Construction.Lasteffekt.LastKomb.comb.Antal
        ColLabel1(0) = "EQU" : ColLabel1(1) = "EQU"
        ColLabel1(2) = "ULS" : ColLabel1(3) = "ULS" : ColLabel1(4) = "ULS" : ColLabel1(5) = "ULS" : ColLabel1(6) = "ULS" : ColLabel1(7) = "ULS"
        ColLabel1(8) = "SLS" : ColLabel1(9) = "SLS" : ColLabel1(10) = "SLS" : ColLabel1(11) = "SLS" : ColLabel1(12) = "SLS" : ColLabel1(13) = "SLS"
        ColLabel1(14) = "Olycks" : ColLabel1(15) = "Olycks"

        ' Empty middle parts give headers with a double space, for example column 0 becomes "EQU
        ' max", while column 4 becomes "ULS Bb_da2 max".
        ColLabel2(0) = "" : ColLabel2(1) = ""
        ColLabel2(2) = "Ba" : ColLabel2(3) = "Ba" : ColLabel2(4) = "Bb_da2" : ColLabel2(5) = "Bb_da2" : ColLabel2(6) = "Bb_da3" : ColLabel2(7) = "Bb_da3"
        ColLabel2(8) = "K" : ColLabel2(9) = "K" : ColLabel2(10) = "F" : ColLabel2(11) = "F" : ColLabel2(12) = "QP" : ColLabel2(13) = "QP"
        ColLabel2(14) = "" : ColLabel2(15) = ""

        ColLabel3(0) = "max" : ColLabel3(1) = "min"
        ColLabel3(2) = "max" : ColLabel3(3) = "min" : ColLabel3(4) = "max" : ColLabel3(5) = "min" : ColLabel3(6) = "max" : ColLabel3(7) = "min"
        ColLabel3(8) = "max" : ColLabel3(9) = "min" : ColLabel3(10) = "max" : ColLabel3(11) = "min" : ColLabel3(12) = "max" : ColLabel3(13) = "min"
        ColLabel3(14) = "max" : ColLabel3(15) = "min"

        With GridEdit
            .NumberOfCols = 16
            .NumberOfRows = NumbOflk
            .CornerLabel = "Lastkomb"

            .RowHeadersWidth = 180
            .SetRowHeight(18)
            .ColumnHeaderLines = enumColumnHeaderLines.e3linesoftext


            Dim col As Integer
            ' Every column gets the same numeric edit setup: values from -99999 to 99999 shown
            ' with two decimals.
            For col = 0 To (.NumberOfCols - 1)
                .CurrentCol = col
                .ColLabel = ColLabel1(col) & " " & ColLabel2(col) & " " & ColLabel3(col)
                .ControlTyp = enumControlTyp.eEdittal

                .ColMinTal = -99999.0!
                .ColMaxTal = 99999.0!
                .ColFormat = "#.00"
                .ColWidth = 48
            Next col

            Dim row As Integer
            ' Each row label is comb.Beskrivning of the entry selected by setting comb.Current to
            ' that row.
            For row = 0 To (cyraDex.Construction.Lasteffekt.LastKomb.comb.Antal - 1)
                .CurrentRow = row
                cyraDex.Construction.Lasteffekt.LastKomb.comb.Current = row
                .RowLabel = cyraDex.Construction.Lasteffekt.LastKomb.comb.Beskrivning
            Next row

            ' The grid is fitted first and the form is then sized around the grid and the two
            ' buttons, plus 5 more pixels in height.
            .Adjust(20)
            .SetFrmSize(Me, btnBacka, OKButton, 25)
            Me.Height = Me.Height + 5
        End With

    End Sub

    ''' <summary>
    ''' The grid is saved before hiding, so the caller finds the edited values in comb once Status
    ''' reads eNext.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    ''' <summary>
    ''' Works like OK, saving the edits as well, but reports ePrevious.
    ''' </summary>
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
    ''' <summary>
    ''' Settable as well as readable, so a caller can reset the result before showing the dialog
    ''' again.
    ''' </summary>
    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property
    ''' <summary>
    ''' Set to eBreak in Shown and replaced only by OK or Backa.
    ''' </summary>
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' True only after the link menu has read a file with a non-empty path.
    ''' </summary>
    Private m_FileRead As Boolean
    Public ReadOnly Property FileRead() As Boolean
        Get
            Return m_FileRead
        End Get

    End Property

    ''' <summary>
    ''' Copies every factor of every comb entry into the grid. The column order in this Select must
    ''' match the headers in Grid_Init and the assignments in GetDataFromGrid, or values land under
    ''' the wrong header.
    ''' </summary>
    Private Sub SetDataToGridEdit()
        Dim k As Integer
        ' Loops over the current comb.Antal, which can differ from the row count set in Grid_Init
        ' if a newly linked file has a different number of entries.
        For k = 0 To (cyraDex.Construction.Lasteffekt.LastKomb.comb.Antal - 1)
            cyraDex.Construction.Lasteffekt.LastKomb.comb.Current = k
            GridEdit.CurrentRow = k
            Dim n As Integer
            For n = 0 To (GridEdit.NumberOfCols - 1)
                GridEdit.CurrentCol = n
                Select Case n
                    Case 0
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_EQU_Max
                    Case 1
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_EQU_Min
                    Case 2
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_ULS_Ba_Max
                    Case 3
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_ULS_Ba_Min
                    Case 4
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_ULS_Bb_da2_Max
                    Case 5
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_ULS_Bb_da2_Min
                    Case 6
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_Bb_da3_Max
                    Case 7
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_Bb_da3_Min

                    Case 8
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_K_Max
                    Case 9
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_K_Min
                    Case 10
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_F_Max
                    Case 11
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_F_Min
                    Case 12
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_QP_Max
                    Case 13
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_QP_Min
                    Case 14
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_Olycks_Max
                    Case 15
                        GridEdit.Num = cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_Olycks_Min

                End Select
            Next
        Next
    End Sub
    ''' <summary>
    ''' Does the reverse of SetDataToGridEdit, with the same column-to-factor mapping. Row k runs
    ''' from 0 and stops when GridEdit.eof(k) reports no such row, so an empty grid writes nothing
    ''' back.
    ''' </summary>
    Private Sub GetDataFromGrid()
        ' k is a Short, so row numbers are limited to the Short range.
        Dim k As Short
        k = 0
        Do Until GridEdit.eof(k)
            ' The comb cursor is moved to entry k so that the assignments below go to that entry.
            cyraDex.Construction.Lasteffekt.LastKomb.comb.Current = k

            Dim n As Short
            For n = 0 To (GridEdit.NumberOfCols - 1)
                GridEdit.CurrentCol = n
                Select Case n
                    Case 0
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_EQU_Max = GridEdit.Num
                    Case 1
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_EQU_Min = GridEdit.Num

                    Case 2
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_ULS_Ba_Max = GridEdit.Num
                    Case 3
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_ULS_Ba_Min = GridEdit.Num
                    Case 4
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_ULS_Bb_da2_Max = GridEdit.Num
                    Case 5
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_ULS_Bb_da2_Min = GridEdit.Num
                    Case 6
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_Bb_da3_Max = GridEdit.Num
                    Case 7
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_Bb_da3_Min = GridEdit.Num

                    Case 8
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_K_Max = GridEdit.Num
                    Case 9
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_K_Min = GridEdit.Num
                    Case 10
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_F_Max = GridEdit.Num
                    Case 11
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_F_Min = GridEdit.Num
                    Case 12
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_QP_Max = GridEdit.Num
                    Case 13
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_SLS_QP_Min = GridEdit.Num
                    Case 14
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_Olycks_Max = GridEdit.Num
                    Case 15
                        cyraDex.Construction.Lasteffekt.LastKomb.comb.Last_Faktor_Olycks_Min = GridEdit.Num

                End Select
            Next
            ' Moves to the next row; the loop relies on eof to end it.
            k = k + 1
        Loop
    End Sub
End Class
