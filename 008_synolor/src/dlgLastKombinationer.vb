Public Class dlgLastKombinationer
    ''' <summary>
    ''' Callers read this through Status after the dialog hides.
    ''' </summary>
    Dim m_Status As enumDialogStatus
    Dim m_Height As Short
    Dim currentLoadComb As clsLoadComb

    Private Sub dlgLastKombinationer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Init start window
        m_Height = GridEdit.Height

        'initialize grid kombinationer
        InitializeGrid()

    End Sub
    Private Sub dlgLastKombinationer_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        'setting buttontext and procedure status
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)

        'get current loadcombinations
        currentLoadComb = clsLoadCombFile.List(0)

        skrivlista()

        'get data from current loadcombinations
        'presenting data
        SetDataToGridEdit()
        ' Closing without a button leaves eBreak. Escape clicks OKButton, because it is
        ' CancelButton, so it reports eNext.
        m_Status = enumDialogStatus.eBreak

    End Sub

    Private Sub GridEdit_CellEndEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit
        ' handles events from grid
        ' copy grid data to member arrays and malls
        GetDataFromGrid()
    End Sub
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' handles events from OK button
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        ' handles events from back button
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
#Region "Kombinationer grid"
    Private Sub InitializeGrid()
        'initializing grid kombinationer
        With GridEdit
            .CornerLabel = "Last"

            .NumberOfCols = 1
            ' There is one row per load, and AutoAddRows is off so the count stays fixed.
            .NumberOfRows = cyraDex.Construction.Lasterfile.Antal

            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False

            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .AutoAddRows = False

            .CurrentCol = 0
            .ControlTyp = enumControlTyp.eEdittal


            .ColLabel = "Fakt"
            ' Factors are limited to -9.9 to 9.9 and shown with two decimals.
            .ColMinTal = -9.9
            .ColMaxTal = 9.9
            .ColFormat = "#0.00"

            .SetRowLabels()
            .SetRowHeight(18)

            .Adjust(20)
            .Left = ListLoadComb.Location.X + ListLoadComb.Width + caeFrmSize.marg
            Me.Width = .Location.X + .Width + caeFrmSize.width_marg
            ' The grid height is matched to the list before the buttons and form height are
            ' derived from it.
            .Height = ListLoadComb.Height
            OKButton.Top = (.Location.Y + .Height) + caeFrmSize.marg
            OKButton.Left = Me.Width - OKButton.Width - caeFrmSize.width_marg
            Me.Height = OKButton.Location.Y + OKButton.Height + caeFrmSize.heigth_marg
        End With
    End Sub
    Private Sub GetDataFromGrid()
        'put data from grid in loadcombination object belonging to the current listindex
        Dim LoadFakt As New SortedDictionary(Of clsLoadType.enumStandard, clsCombFakt)
        Dim nstd As Integer
        GridEdit.CurrentCol = 0
        For nstd = 0 To GridEdit.RowCount - 1
            Dim custkomb As New clsCombFakt
            GridEdit.CurrentRow = nstd
            ' Rows map to enumStandard by position, so row order must follow the enum from 0.
            LoadFakt.Add(CType(nstd, clsLoadType.enumStandard), New clsCombFakt(GridEdit.Num))
        Next nstd
        'copy to loadcomb object
        currentLoadComb.LoadFaktors = LoadFakt
        cyraDex.Construction.IndataModifierad = enumPalGruppData.eLastkombination
    End Sub
    Private Sub SetDataToGridEdit()
        'populate grid with data from loadcomb falt belonging to the current lixtindex
        Dim nstd As Integer

        'clear all cells
        GridEdit.CurrentCol = 0
        GridEdit.Clear()

        nstd = 0
        ' SortedDictionary yields keys in ascending order. That matches GetDataFromGrid only when
        ' the keys run 0, 1, 2 without gaps.
        For Each entry As KeyValuePair(Of clsLoadType.enumStandard, clsCombFakt) In currentLoadComb.LoadFaktors
            GridEdit.CurrentRow = nstd
            GridEdit.Num = entry.Value.num
            nstd += 1
        Next
    End Sub
    Private Sub skrivlista()
        'populates list w load combionations names
        ListLoadComb.Items.Clear()
        For Each item As clsLoadComb In clsLoadCombFile.List
            ListLoadComb.Items.Add(item.desc)
        Next
    End Sub
    Private Sub ListLoadComb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListLoadComb.SelectedIndexChanged
        ' Items.Clear in skrivlista raises this with -1, so nothing is loaded then.
        If ListLoadComb.SelectedIndex <> -1 Then
            'get data from current loadcombinations
            currentLoadComb = clsLoadCombFile.List(ListLoadComb.SelectedIndex)
            'presenting data
            SetDataToGridEdit()
        End If
    End Sub

#End Region
End Class
