''' <summary>
''' A dialog for editing the nodes' x and z coordinates and their support type (Upplag) in a
''' three-column grid. On Load and again on Shown, Grid_Init builds the columns, and Shown then
''' fills one row per node from clsKnutFile.List. Every finished cell edit, and the OK and Backa
''' buttons, copy the whole grid back into the node file through GetDataFromGrid. The buttons then
''' hide the dialog and leave a status for the caller to read through Status.
''' </summary>
Public Class dlgKnutKoordinater

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Set to eBreak when the dialog is shown, eNext on OK and ePrevious on Backa, so eBreak
    ''' remains if the dialog is closed another way.
    ''' </summary>
    Private m_Status As enumDialogStatus
    Private paltypComboBoxes As System.Windows.Forms.DataGridViewComboBoxColumn
    ''' <summary>
    ''' Holds the support type names taken from the first node, and GetDataFromGrid uses them to
    ''' match the text in the combo column.
    ''' </summary>
    Private sz(10) As String

    Private Sub dlgKnutKoordinater_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid_Init()
    End Sub

    Private Sub Grid_Init()
        Dim KrdCol, row As Short
        Dim cLabel() As String = {"x-krd", "z-krd", "Upplag"}
        With GridEdit
            .CornerLabel = "Knut"
            .NumberOfCols = 2
            .NumberOfRows = 101
            paltypComboBoxes = New DataGridViewComboBoxColumn()
            paltypComboBoxes.HeaderText = "Upplag"
            paltypComboBoxes.Name = "upplag"
            ' The support types and numeric limits come from node 1, and a new clsKnut is used
            ' when there is none, so the grid can still be built for an empty file.
            Dim z As clsKnut = cyraDex.Construction.knutFile.GetKnut_base_1(1)
            If (z Is Nothing) Then
                z = New clsKnut()
            End If
            ReDim sz(z.UpplTyp.Antal - 1)
            Dim data As String = Nothing
            For row = 0 To z.UpplTyp.Antal - 1
                sz(row) = z.UpplTyp(row)
                ' Joins the names with "|", so two types A and B give "A|B" for ComboBoxItems.
                If (data = Nothing) Then
                    data = z.UpplTyp(row)
                Else
                    data = data & "|" & z.UpplTyp(row)
                End If

            Next
            paltypComboBoxes.Items.AddRange(sz)
            .Columns.Add(paltypComboBoxes)
            ' NumberOfCols is raised to 3 so the loop below also covers the Upplag column, and
            ' cLabel has exactly three entries to match.
            .NumberOfCols = 3


            For KrdCol = 0 To .NumberOfCols - 1
                .CurrentCol = KrdCol
                .ColLabel = cLabel(KrdCol)
                Select Case KrdCol
                    Case 2
                        .ControlTyp = enumControlTyp.eEditCombo
                        .ComboBoxItems = data
                    Case Else
                        .ControlTyp = enumControlTyp.eEdittal
                        ' Both coordinate columns take their limits and format from xKrd.
                        .ColMinTal = z.xKrd.MinTal
                        .ColMaxTal = z.xKrd.MaxTal
                        .ColFormat = z.xKrd.FormatTal

                End Select

            Next KrdCol
            .Adjust(20)
            .SetRowLabels()
            .SetRowHeight(18)
            .SetFrmSize(Me, btnBacka, OKButton, 12)
        End With        ' GridEdit
    End Sub

    ''' <summary>
    ''' Each finished edit rebuilds the node file from the full grid, not only from the edited cell.
    ''' </summary>
    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit
        Call GetDataFromGrid()
    End Sub

    Private Sub dlgKnutKoordinater_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Grid_Init()
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Call SetDataToGridEdit()
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim szFileName As String = Nothing
        If (szFileName = Nothing) Then
            Exit Sub
        End If
        Call SetDataToGridEdit()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Call GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        Call GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Public Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the nodes in list order to rows 0, 1, 2 and so on, with x in column 0, z in column 1
    ''' and the support text in column 2.
    ''' </summary>
    Private Sub SetDataToGridEdit()
        Dim i, k As Short
        For Each knut As clsKnut In clsKnutFile.List
            For k = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentRow = i
                GridEdit.CurrentCol = k
                Select Case k
                    Case 0
                        GridEdit.Num = knut.xKrd.num
                    Case 1
                        GridEdit.Num = knut.zKrd.num
                    Case 2
                        GridEdit.Txt = knut.szUpplag
                End Select

            Next
            i = i + 1
        Next
    End Sub

    Private Sub GetDataFromGrid()
        Dim i, k As Short
        i = 0
        ' Initialize runs before any node is added, and then one new clsKnut is added for each
        ' grid row, starting at row 0, until eof reports the end.
        cyraDex.Construction.knutFile.Initialize()
        While Not (GridEdit.eof(i))
            Dim knut As New clsKnut
            For k = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentCol = k
                Select Case k
                    Case 0
                        knut.xKrd.num = GridEdit.Num
                    Case 1
                        knut.zKrd.num = GridEdit.Num
                    Case 2
                        ' The match ignores case and stores the spelling from sz, so "a" becomes
                        ' "A". If nothing matches, szUpplag keeps the value a new clsKnut starts
                        ' with.
                        For j As Integer = 0 To UBound(sz)
                            If StrComp(sz(j), GridEdit.Txt, vbTextCompare) = 0 Then
                                knut.szUpplag = sz(j)
                            End If
                        Next
                End Select
            Next
            i = i + 1
            cyraDex.Construction.knutFile.Add(knut)
        End While
    End Sub

End Class
