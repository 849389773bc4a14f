' Edits the section forces held in Snittkrafter in a grid and hands the user's choice back to the
' caller through Status. When the form is first shown or activated, the grid is built and filled
' from Snittkrafter. Each finished cell edit, and the OK and Back buttons, copy the whole grid
' back into Snittkrafter. m_GridLoaded is the shared guard for this: it is set when the grid is
' built and cleared when the form is hidden or a file is attached, so the next load starts from a
' fresh grid. The file menu can attach a file and read bearings, read a CSV file, or print a
' report.
Option Strict On
Option Explicit On

Imports System.Windows.Forms

Public Class dlgLasteffekt
    Private m_Status As enumDialogStatus
    Private m_FileRead As Boolean = False
    Private m_GridLoaded As Boolean = False

    ''' <summary>
    ''' Copies the whole grid back after every single cell edit, so Antal and the derived parameters
    ''' always match what is on screen.
    ''' </summary>
    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As EventArgs) Handles GridEdit.CellEndEdit
        ' Hämta data från Griden
        GetDataFromGrid()
    End Sub

    ''' <summary>
    ''' This also handles Activated, but it runs only on the first activation after the form is
    ''' shown, and again after the modal dialog opened from the file menu. Each run rebuilds the
    ''' grid and reloads it from Snittkrafter.
    ''' </summary>
    Private Sub dlgLasteffekt_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated, MyBase.Shown
        ' Activated fires on every activation, so this guard limits the rebuild to one run per
        ' showing.
        If m_GridLoaded Then Return
        m_GridLoaded = True
        Grid_Init()
        ' m_Status initieras innan formen visas
        m_Status = enumDialogStatus.eBreak
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        ' Visa kopplad filnamn
        lblFil.Text = cyraDex.Construction.Lasteffekt.Brigade.FilePath
        ' Visa data
        SetDataToGridEdit()
    End Sub

    Private Sub dlgLasteffekt_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.VisibleChanged
        ' Hide is used instead of Close, so the form instance is reused. Clearing the guard here
        ' makes the next showing rebuild the grid and reload it from Snittkrafter.
        If Not Me.Visible Then m_GridLoaded = False
    End Sub

    Private Sub mnuArkiv_KopplaFil_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArkiv_KopplaFil.Click
        ' The chosen path is stored on Brigade, and the following steps run only when that path is
        ' not empty.
        cyraDex.Construction.Lasteffekt.Brigade.FilePath = cyraDex.stdfrmFileNameSet("Lasteffekter", "Alla filer(*.*)|*.*")
        If cyraDex.Construction.Lasteffekt.Brigade.FilePath <> "" Then
            cyraDex.Construction.Lasteffekt.Brigade.ReadBearing()
            ' The order matters. The bearings are read first and the modal dialog runs next. The
            ' guard is then cleared, so the direct call below really rebuilds the grid and shows
            ' the data as it is after the dialog.
            m_GridLoaded = False
            cyraDex.frm.ShowDlgModal(Me, dlgLasteffektOppna)
            dlgLasteffekt_Shown(Me, EventArgs.Empty)
            m_FileRead = True
        End If
    End Sub
    ''' <summary>
    ''' Unlike attaching a file, this reloads the data into the existing grid without calling
    ''' Grid_Init and leaves FileRead unchanged.
    ''' </summary>
    Private Sub mnuArkiv_ReadCSVFile_click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArkiv_ReadCSVFile.Click
        cyraDex.Construction.Lasteffekt.LasteffektFromCsv.FilePath = cyraDex.stdfrmFileNameSet("Lasteffekter", "Alla filer(*.*)|*.*")
        If cyraDex.Construction.Lasteffekt.LasteffektFromCsv.FilePath <> "" Then
            cyraDex.Construction.Lasteffekt.LasteffektFromCsv.Read()

            SetDataToGridEdit()
        End If
    End Sub

    Private Sub mnuArkiv_SkrivUt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArkiv_SkrivUt.Click
        ' The report type must be set before the preview runs.
        cyraDex.Construction.ReportType = enumReportType.eLasteffekter
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
    End Sub

    ''' <summary>
    ''' Builds nine columns. Column 0 is a combo filled from LastTexter and column 1 a combo filled
    ''' from EnvelopTexter. Columns 2 to 8 are numeric and limited to the range -99999 to 99999. The
    ''' grid starts with 800 empty rows, and then the grid and the form are sized around it.
    ''' </summary>
    Private Sub Grid_Init()
        Dim GridColheader() As String = {"Last", "envelop", "PlusHöjd", "Px", "Mx", "Py", "My", "Pz", "Mz"}
        Dim Grid As clsGridViewEdit
        Grid = Me.GridEdit
        With Grid
            .CornerLabel = "Snitt"
            .NumberOfRows = 800
            .NumberOfCols = 0

            Dim dgcmb As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
            dgcmb.HeaderText = GridColheader(0)
            dgcmb.Name = GridColheader(0)
            ' The upper bound is Count - 1, so a Count of 4 gives indices 0 to 3 and a Count of 0
            ' gives an empty array.
            Dim Texter(CInt(cyraDex.Construction.Lasteffekt.Snittkrafter.LastTexter.Count - 1)) As String
            Dim i As Integer
            For i = 0 To cyraDex.Construction.Lasteffekt.Snittkrafter.LastTexter.Count - 1
                Texter(i) = cyraDex.Construction.Lasteffekt.Snittkrafter.LastTexter(i)
            Next
            dgcmb.Items.Clear()
            dgcmb.Items.AddRange(Texter)
            .Columns.Add(dgcmb)

            Dim dgcmb1 As DataGridViewComboBoxColumn = New DataGridViewComboBoxColumn()
            dgcmb1.HeaderText = GridColheader(0)
            dgcmb1.Name = GridColheader(0)
            ReDim Texter(cyraDex.Construction.Lasteffekt.Snittkrafter.EnvelopTexter.Count - 1)
            For i = 0 To cyraDex.Construction.Lasteffekt.Snittkrafter.EnvelopTexter.Count - 1
                Texter(i) = cyraDex.Construction.Lasteffekt.Snittkrafter.EnvelopTexter(i)
            Next
            dgcmb1.Items.Clear()
            dgcmb1.Items.AddRange(Texter)
            .Columns.Add(dgcmb1)

            .NumberOfCols = 9
            Dim j As Integer
            For j = 0 To .NumberOfCols - 1
                .CurrentCol = j
                .ColLabel = GridColheader(j)
                Select Case j
                    Case 0
                        .ControlTyp = enumControlTyp.eEditCombo
                        .ColWidth = 150
                    Case 1 'envelope
                        .ControlTyp = enumControlTyp.eEditCombo
                        .ColWidth = 80
                    Case Else
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = -99999
                        .ColMaxTal = 99999
                        .ColWidth = 60
                End Select
            Next j

            .NumberOfRows = 800
            .Adjust(20)
            .SetRowLabels()
            .SetRowHeight(18)
            .SetFrmSize(Me, btnBacka, OKButton, 25)
            .RowHeadersWidth = 80
            ' These widths and the height are added after SetFrmSize has already sized the form,
            ' and they are added on every call.
            GridEdit.Width += 50
            Me.Width += 50
            Me.Height += 15
        End With
        Grid = Nothing
    End Sub
    ' Nästa
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        'Hämtar data från Griden
        GetDataFromGrid()
        ' Dialogen stängs
        Me.Hide()
        ' The status is set after Hide. The caller reads Status once the form is hidden to decide
        ' whether to go forward.
        m_Status = enumDialogStatus.eNext
    End Sub
    ' Föregående
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBacka.Click
        'Hämtar data från Griden
        GetDataFromGrid()
        ' Dialogen stängs
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    ''' <summary>
    ''' Stays eBreak from each showing until OK sets eNext or Back sets ePrevious, so closing the
    ''' form any other way reports eBreak.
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
    ''' Becomes true only after a file is attached through the menu and is never set back to false
    ''' in this class.
    ''' </summary>
    Public ReadOnly Property FileRead() As Boolean
        Get
            FileRead = m_FileRead
        End Get
    End Property

    ''' <summary>
    ''' Writes each Snittkrafter record into the matching grid row. It does nothing when Antal is 0,
    ''' so the grid then keeps the rows from Grid_Init.
    ''' </summary>
    Private Sub SetDataToGridEdit()
        Dim Grid As clsGridViewEdit = Me.GridEdit
        Dim Index As Integer
        Dim Col As Integer
        Dim nrows As Integer

        With Grid
            If cyraDex.Construction.Lasteffekt.Snittkrafter.Antal > 0 Then
                ' The grid is hidden while it is being filled and shown again once the row labels
                ' are set.
                .Visible = False

                ' Leaves 50 blank rows for new input. For example, an Antal of 12 gives 62 rows.
                nrows = cyraDex.Construction.Lasteffekt.Snittkrafter.Antal + 50
                ' Grid rows
                .NumberOfRows = nrows
                .SetRowHeight(18)

                For Index = 0 To cyraDex.Construction.Lasteffekt.Snittkrafter.Antal - 1
                    ' Setting Current picks the record that the property reads below return.
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Current = CShort(Index)
                    .CurrentRow = Index
                    For Col = 0 To .NumberOfCols - 1
                        .CurrentCol = Col
                        Select Case Col
                            Case 0
                                .Txt() = cyraDex.Construction.Lasteffekt.Snittkrafter.LastText
                            Case 1
                                .Txt() = cyraDex.Construction.Lasteffekt.Snittkrafter.EnvelopText
                            Case 2
                                .Num() = cyraDex.Construction.Lasteffekt.Snittkrafter.PlusHojd
                            Case 3
                                .Num() = cyraDex.Construction.Lasteffekt.Snittkrafter.Px
                            Case 4
                                .Num() = cyraDex.Construction.Lasteffekt.Snittkrafter.Mx
                            Case 5
                                .Num() = cyraDex.Construction.Lasteffekt.Snittkrafter.Py
                            Case 6
                                .Num() = cyraDex.Construction.Lasteffekt.Snittkrafter.My_
                            Case 7
                                .Num() = cyraDex.Construction.Lasteffekt.Snittkrafter.Pz
                            Case 8
                                .Num() = cyraDex.Construction.Lasteffekt.Snittkrafter.Mz
                        End Select
                    Next Col
                Next Index
                .SetRowLabels()
                .Visible = True
            End If

        End With
        Grid = Nothing
    End Sub
    ''' <summary>
    ''' Stores the grid rows in Snittkrafter one after another, skipping unused rows. For example,
    ''' if rows 0 and 2 hold forces and row 1 is all zero, they are stored at indices 0 and 1 and
    ''' Antal becomes 2.
    ''' </summary>
    Private Sub GetDataFromGrid()
        Dim Grid As clsGridViewEdit = Me.GridEdit
        Dim Col As Integer
        Dim Row As Integer = 0
        Dim RowIndex As Integer = 0
        Dim bRowUsed As Boolean

        With Grid
            While Not .eof(Row)
                bRowUsed = False
                ' Kolla om raden ä ifylld
                For Col = 3 To .NumberOfCols - 1
                    .CurrentCol = Col
                    bRowUsed = (Math.Abs(.Num) > 0) Or bRowUsed
                Next
                ' Row moves to the next grid row whether or not the current one is used, while
                ' RowIndex advances only for stored rows.
                Row += 1
                If bRowUsed Then
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Current = CShort(RowIndex)
                    For Col = 0 To .NumberOfCols - 1
                        .CurrentCol = Col
                        Select Case Col
                            Case 0
                                cyraDex.Construction.Lasteffekt.Snittkrafter.LastText = .Txt
                            Case 1
                                cyraDex.Construction.Lasteffekt.Snittkrafter.EnvelopText = .Txt
                            Case 2
                                cyraDex.Construction.Lasteffekt.Snittkrafter.PlusHojd = .Num
                            Case 3
                                cyraDex.Construction.Lasteffekt.Snittkrafter.Px = .Num
                            Case 4
                                cyraDex.Construction.Lasteffekt.Snittkrafter.Mx = .Num
                            Case 5
                                cyraDex.Construction.Lasteffekt.Snittkrafter.Py = .Num
                            Case 6
                                cyraDex.Construction.Lasteffekt.Snittkrafter.My_ = .Num
                            Case 7
                                cyraDex.Construction.Lasteffekt.Snittkrafter.Pz = .Num
                            Case 8
                                cyraDex.Construction.Lasteffekt.Snittkrafter.Mz = .Num
                        End Select
                    Next Col
                    ' Nästa rad
                    RowIndex += 1
                End If
            End While
        End With
        Grid = Nothing
        ' Antal is set to the number of rows stored, and only after the loop, so any earlier
        ' records beyond it are no longer counted.
        cyraDex.Construction.Lasteffekt.Snittkrafter.Antal = CShort(RowIndex)
        ' Called last so that the derived input parameters are computed from the final Antal and
        ' values.
        cyraDex.Construction.Lasteffekt.Snittkrafter.SetIndataParam()
    End Sub
End Class
