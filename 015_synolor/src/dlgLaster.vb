''' <summary>
''' Edits the load data held in cyraDex.Construction.Lastnedrakning, one entry per floor shown in
''' listVaningar, with a self-weight grid, an imposed-load grid, a safety-class combo and two
''' reduction checkboxes. The model has one current entry, LastVaning, chosen by ListIndex or
''' CurrentVaning, and the grids only ever show that entry. LoadFromForToGrid copies the current
''' entry into both grids and SaveFromGridToFor copies them back. Every change of entry saves first,
''' then moves the index, then loads, so edits land on the entry being left. m_OldListIndex
''' remembers which entry the grids show, so selection events that do not change entry are ignored.
''' </summary>
Public Class dlgLaster

    ''' <summary>
    ''' Swedish tooltip texts for grid columns, the grid corner and the reduction checkboxes.
    ''' </summary>
    Private Const szYtaTxt As String = "Yta av last som för ner i aktuell konstruktionsdel, ges som bredd*längd"
    Private Const szEgentyngdTxt As String = "Egentyngd, ges som tunghet*tjocklek (tunghet*våningshöjd för pelare,väggar)"
    Private Const szGruppTxt As String = "Gruppering (max 3) av flera nyttiga laster som kan verka samtidigt"

    Private Const szNyttiglastTxt As String = "Kategori, se Eurokod 1991-1-1 Tabell 6.2"
    Private Const szNyttiglastYtaTxt As String = "Yta av last som för ner i aktuell konstruktionsdel, ges som bredd*längd"
    Private Const szInfluenceTxt As String = "Yta som lasten verkar på, ges som bredd*längd"
    Private Const szEgentviktTxt As String = "Text som beskriver lasten"

    Private Const szAlpha_a As String = "Reduktion av laster mht belastad yta"
    Private Const szAlpha_n As String = "Reduktion av laster mht antal våningar"

    ''' <summary>
    ''' List index of the entry currently loaded in the grids. LoadFromForToGrid sets it, and
    ''' listVaningar_SelectedIndexChanged compares against it so that selecting the already loaded
    ''' entry does not save and reload. It starts at 0.
    ''' </summary>
    Private m_OldListIndex As Short
    Private ToolTipText As ToolTip = New ToolTip
    ''' <summary>
    ''' Combo column whose items are the imposed-load categories from clsNyttigLastRad.Lista; it is
    ''' built in Init_Grid_NyttigLast.
    ''' </summary>
    Private nyttiglastComboBox As DataGridViewComboBoxColumn

    Private Sub btnKopiera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKopiera.Click
        ' After copy(), the text of whatever entry the model now reports as LastVaning is appended
        ' to the list. The selection then moves to ListIndex, which loads that entry through
        ' SelectedIndexChanged if it differs from m_OldListIndex.
        cyraDex.Construction.Lastnedrakning.copy()
        listVaningar.Items.Add(cyraDex.Construction.Lastnedrakning.LastVaning.text)
        listVaningar.SelectedIndex = cyraDex.Construction.Lastnedrakning.ListIndex
    End Sub

    Private Sub btnListaNyttigLaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListaNyttigLaster.Click
        ' Opens lstNyttigaLaster modally, with this dialog as owner.
        cyraDex.frm.ShowDlgModal(Me, lstNyttigaLaster)
    End Sub

    Private Sub btnNy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNy.Click

        ' When there are no entries yet, there is no current entry to receive the grid contents,
        ' so saving is skipped.
        If cyraDex.Construction.Lastnedrakning.antal > 0 Then
            SaveFromGridToFor()
        End If

        cyraDex.Construction.Lastnedrakning.Add()
        cyraDex.Construction.Lastnedrakning.LastVaning.text = Me.edtVaning.Text
        Me.listVaningar.Items.Add(cyraDex.Construction.Lastnedrakning.LastVaning.text)

        LoadFromForToGrid()
        listVaningar.SelectedIndex = cyraDex.Construction.Lastnedrakning.ListIndex

    End Sub

    Private Sub btnStang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStang.Click
        ' Grids and checkbox states are written to the model before hiding. Hide keeps the form
        ' instance and its grids. Form.Shown is raised only on the first display of a form.
        SaveFromGridToFor()

        cyraDex.Construction.Lastnedrakning.omAlpha_a.Value = chkAlpha_a.Checked
        cyraDex.Construction.Lastnedrakning.omAlpha_n.Value = chkAlpha_n.Checked

        Me.Hide()
    End Sub

    Private Sub edtBorttag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edtBorttag.Click

        ' An empty list means there is no entry to delete.
        If Me.listVaningar.Items.Count = 0 Then
            Exit Sub
        End If

        ' The list item is removed at ListIndex before Delete, while that index still names the
        ' entry being removed. The grids are not saved first, since their entry is discarded.
        Me.listVaningar.Items.RemoveAt(cyraDex.Construction.Lastnedrakning.ListIndex)
        cyraDex.Construction.Lastnedrakning.Delete()

        If cyraDex.Construction.Lastnedrakning.antal > 0 Then
            ' Keeps the index inside the remaining entries. For example, ListIndex 2 with antal 2
            ' after the delete becomes Min(2, 1) = 1.
            cyraDex.Construction.Lastnedrakning.ListIndex = System.Math.Min(cyraDex.Construction.Lastnedrakning.ListIndex, cyraDex.Construction.Lastnedrakning.antal - 1)
            LoadFromForToGrid()
            listVaningar.SelectedIndex = cyraDex.Construction.Lastnedrakning.ListIndex
        Else
            ' With no entries left, nothing is selected and the grids are left as they were.
            Me.listVaningar.SelectedIndex = -1
        End If

    End Sub

    Private Sub edtVaning_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtVaning.Validating

        ' A CurrentVaning of -1 means no entry is current, so the first entry is made current
        ' before it is renamed.
        If cyraDex.Construction.Lastnedrakning.CurrentVaning = -1 Then
            cyraDex.Construction.Lastnedrakning.CurrentVaning = 0
        End If
        cyraDex.Construction.Lastnedrakning.LastVaning.text = Me.edtVaning.Text
        ' The selection is read before RemoveAt, because removing the selected item clears the
        ' selection.
        Dim iSelected As Integer = Me.listVaningar.SelectedIndex
        ' When nothing is selected, nothing is removed, so the text is inserted at ListIndex as an
        ' additional list item rather than replacing one.
        If Me.listVaningar.SelectedIndex = -1 Then
        Else
            Me.listVaningar.Items.RemoveAt(cyraDex.Construction.Lastnedrakning.ListIndex)
        End If
        Me.listVaningar.Items.Insert(cyraDex.Construction.Lastnedrakning.ListIndex, cyraDex.Construction.Lastnedrakning.LastVaning.text)
        If iSelected <> -1 Then
            ' Reselecting the same index raises SelectedIndexChanged with m_OldListIndex
            ' unchanged, so the grids are neither saved nor reloaded.
            Me.listVaningar.SelectedIndex = cyraDex.Construction.Lastnedrakning.ListIndex
        End If

    End Sub

    Private Sub dlgLaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim LastnedrakningNyttigLastRad As New clsNyttigLastRad()

        ' Grid layout is built once per form instance. List contents are filled later in
        ' dlgLaster_Shown.
        Init_Grid_Egenvikt()
        Init_Grid_NyttigLast()

        ToolTipText.SetToolTip(Me.btnListaNyttigLaster, "Lista över nyttiga laster")
        ToolTipText.SetToolTip(Me.chkAlpha_a, szAlpha_a)
        ToolTipText.SetToolTip(Me.chkAlpha_n, szAlpha_n)

        Me.cmbLoadSafetyClass.Items.Clear()
        ' Inserting at i in ascending order appends the safety classes in list order. The combo
        ' text is then set to the class the model currently holds.
        For i As Short = 0 To cyraDex.Construction.Lastnedrakning.SafetyClass.Lista.Antal - 1
            Me.cmbLoadSafetyClass.Items.Insert(i, cyraDex.Construction.Lastnedrakning.SafetyClass.Lista(i))
        Next i
        cmbLoadSafetyClass.Text = cyraDex.Construction.Lastnedrakning.SafetyClass.Lista.text

        ' Places the close button 30 pixels in from the right edge of the form.
        btnStang.Left = Width - 30 - btnStang.Width

    End Sub

    Private Sub dlgLaster_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        Me.listVaningar.Items.Clear()

        For i As Short = 0 To cyraDex.Construction.Lastnedrakning.antal - 1
            cyraDex.Construction.Lastnedrakning.CurrentVaning = i
            Me.listVaningar.Items.Add(cyraDex.Construction.Lastnedrakning.LastVaning.text)
        Next i

        ' With no entries, the grids keep their empty layout from dlgLaster_Load.
        If cyraDex.Construction.Lastnedrakning.antal > 0 Then
            cyraDex.Construction.Lastnedrakning.CurrentVaning = 0
            LoadFromForToGrid()
            ' LoadFromForToGrid has already set m_OldListIndex, so this selection does not trigger
            ' another save and load.
            listVaningar.SelectedIndex = cyraDex.Construction.Lastnedrakning.ListIndex
        End If

        Me.chkAlpha_a.Checked = cyraDex.Construction.Lastnedrakning.omAlpha_a.Value
        Me.chkAlpha_n.Checked = cyraDex.Construction.Lastnedrakning.omAlpha_n.Value

    End Sub

    Private Sub listVaningar_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listVaningar.SelectedIndexChanged

        ' A SelectedIndex of -1 is raised when items are removed or the list is cleared; no entry
        ' is current for the grids then, so nothing is done.
        If listVaningar.SelectedIndex = -1 Then
        Else
            If (listVaningar.SelectedIndex <> m_OldListIndex) Then
                ' Saving must come before ListIndex moves. Otherwise the grid contents of the
                ' entry being left would be written into the newly selected entry.
                SaveFromGridToFor()
                cyraDex.Construction.Lastnedrakning.ListIndex = listVaningar.SelectedIndex
                m_OldListIndex = cyraDex.Construction.Lastnedrakning.ListIndex
                LoadFromForToGrid()
                edtVaning.Text = cyraDex.Construction.Lastnedrakning.LastVaning.text
            End If
        End If

    End Sub

    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles gridEgenvikt.CellEndEdit, _
                                                                                                  gridNyttiglast.CellEndEdit
        ' Any finished cell edit in either grid writes both grids back, keeping the current entry
        ' in the model in step with what is shown.
        SaveFromGridToFor()
    End Sub

    Private Sub SaveFromGridToFor()

        GetDataFromGridEgenvikt()
        GetDataFromGridNyttigLast()

    End Sub

    ''' <summary>
    ''' m_OldListIndex is recorded first, so a list selection set right after loading counts as
    ''' unchanged.
    ''' </summary>
    Private Sub LoadFromForToGrid()
        m_OldListIndex = cyraDex.Construction.Lastnedrakning.ListIndex
        SetDataToGridEditEgenvikt()
        SetDataToGridEditNyttigLast()
        edtVaning.Text = cyraDex.Construction.Lastnedrakning.LastVaning.text
    End Sub


    ''' <summary>
    ''' gridEgenvikt is driven through a cursor. Properties such as ColLabel, ColWidth and ToolTip
    ''' apply to the column chosen by CurrentCol. The grid gets three text columns of 180, 125 and
    ''' 125 pixels and eight rows.
    ''' </summary>
    Private Sub Init_Grid_Egenvikt()

        Dim szCaption As String() = New String() {"Beskrivning", _
                                                  "Influensarea [m,m²]", _
                                                  "Q [kN/m,m²]"}

        Dim szWidth As Integer() = New Integer() {180, 125, 125}

        With Me.gridEgenvikt

            .NumberOfCols = 3
            .NumberOfRows = 8
            .RowHeadersWidth = 15
            .SetRowHeight(18)

            For col As Integer = 0 To .NumberOfCols - 1

                .CurrentCol = col
                .ColLabel = szCaption(col)

                .ControlTyp = enumControlTyp.eEditText

                .ColAlign = DataGridViewContentAlignment.BottomLeft
                .ColWidth = szWidth(col)

            Next col

            'Beskrivning
            .CurrentRow = 0
            ' Tooltips are attached per column by moving the column cursor, in the same way as the
            ' labels in the loop above.
            .CurrentCol = 0
            .ToolTip = szEgentviktTxt

            'Influensarea
            .CurrentCol = 1
            .ToolTip = szInfluenceTxt

            'Egen vikt
            .CurrentCol = 2
            .ToolTip = szEgentyngdTxt

            .Adjust(20)

            ' The grid fills the form width left over beside listVaningar, less 50 pixels.
            .Width = Width - listVaningar.Width - 50

        End With
    End Sub

    Private Sub Init_Grid_NyttigLast()

        Dim LastnedrakningNyttigLastRad As New clsNyttigLastRad()

        Dim szCaption As String() = New String() {"Grp", _
                                                  "Beskrivning", _
                                                  "Influensarea [m,m²]", _
                                                  "Belastad area"}

        Dim szWidth As Integer() = New Integer() {35, 190, 120, 105}

        With Me.gridNyttiglast

            ' NumberOfCols is set to 1 before the combo column is added directly to Columns, and
            ' to 4 afterwards. The loop below then gives column 0 a numeric editor, column 1 the
            ' combo editor, and text editors to the rest.
            .NumberOfCols = 1
            .NumberOfRows = 6
            .CornerToolTip = szGruppTxt
            .RowHeadersWidth = 30
            .SetRowHeight(18)

            nyttiglastComboBox = New DataGridViewComboBoxColumn()
            nyttiglastComboBox.HeaderText = "Nyttig last"
            nyttiglastComboBox.Name = "Nyttig last"

            Dim sLast() As String
            Dim iLast As Integer
            ' When Lista.Antal is 0, ReDim gives a zero-length array and AddRange adds no items.
            ReDim sLast(LastnedrakningNyttigLastRad.Lista.Antal - 1)
            For iLast = 0 To LastnedrakningNyttigLastRad.Lista.Antal - 1
                sLast(iLast) = LastnedrakningNyttigLastRad.Lista(iLast)
            Next

            nyttiglastComboBox.Items.Clear()
            nyttiglastComboBox.Items.AddRange(sLast)
            .Columns.Add(CType(nyttiglastComboBox, DataGridViewColumn))

            .NumberOfCols = 4

            For col As Integer = 0 To .NumberOfCols - 1

                .CurrentCol = col
                .ColLabel = szCaption(col)
                Select Case col
                    Case 0
                        ' Group number column: whole numbers from 0 to 4, shown without decimals.
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = 0
                        .ColMaxTal = 4
                        .ColFormat = "0"
                    Case 1
                        'Kategori
                        .ControlTyp = enumControlTyp.eEditCombo
                    Case Else
                        .ControlTyp = enumControlTyp.eEditText
                End Select

                .ColAlign = DataGridViewContentAlignment.BottomLeft
                .ColWidth = szWidth(col)

            Next col

            ' Column 3 ("Belastad area") gets no tooltip; the other three columns get one each.
            .CurrentCol = 0
            .ToolTip = szGruppTxt

            .CurrentCol = 1
            .ToolTip = szNyttiglastTxt

            .CurrentCol = 2
            .ToolTip = szInfluenceTxt

            .Adjust(20)

            .Width = Width - listVaningar.Width - 50

        End With

    End Sub

    Private Sub cmbLoadSafetyClass_Validating(ByVal sender As Object, _
                                   ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbLoadSafetyClass.Validating
        ' Stores the combo's SelectedIndex as the model's safety-class index when focus leaves.
        ' Cancel is always cleared, so focus is never held in the combo.
        cyraDex.Construction.Lastnedrakning.SafetyClass.Lista.Index = cmbLoadSafetyClass.SelectedIndex
        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Clears the grid and copies each self-weight row of the current entry into it. The model row
    ''' is selected through EgentyngdRad_Current and the grid row through CurrentRow before the
    ''' three fields are copied.
    ''' </summary>
    Private Sub SetDataToGridEditEgenvikt()

        Dim CurrentLastVaning As clsLastVaning

        With Me.gridEgenvikt

            .Clear()

            CurrentLastVaning = cyraDex.Construction.Lastnedrakning.LastVaning

            For row As Integer = 0 To CurrentLastVaning.AntalRader_Egentyngd - 1

                CurrentLastVaning.EgentyngdRad_Current = row

                .CurrentRow = row

                For col As Integer = 0 To .NumberOfCols - 1

                    .CurrentCol = col
                    Select Case col

                        Case 0
                            .Txt = CurrentLastVaning.EgentyngdRad.text
                        Case 1
                            .Txt = CurrentLastVaning.EgentyngdRad.InfYta
                        Case 2
                            .Txt = CurrentLastVaning.EgentyngdRad.Qinp

                    End Select

                Next col
            Next row
        End With
        ' Only releases the local reference; the entry stays in the model.
        CurrentLastVaning = Nothing

    End Sub

    ''' <summary>
    ''' Reads grid rows from 0 until eof reports the end. Each model row is selected before its
    ''' cells are read. The row count is then set to the number of rows read, so model rows beyond
    ''' it are dropped. For example, three filled rows followed by eof at 3 give
    ''' AntalRader_Egentyngd = 3.
    ''' </summary>
    Private Sub GetDataFromGridEgenvikt()

        Dim iRowCount As Short = 0
        Dim CurrentLastVaning As clsLastVaning

        With Me.gridEgenvikt

            CurrentLastVaning = cyraDex.Construction.Lastnedrakning.LastVaning

            While Not .eof(iRowCount)

                CurrentLastVaning.EgentyngdRad_Current = iRowCount
                iRowCount = iRowCount + 1

                For col As Integer = 0 To .NumberOfCols - 1

                    .CurrentCol = col
                    Select Case col

                        Case 0
                            ' In VB, comparing a string to Nothing with = is true for both Nothing
                            ' and an empty string, so blank cells, including the description, are
                            ' stored as "0".
                            If Not .Txt = Nothing Then
                                cyraDex.Construction.Lastnedrakning.LastVaning.EgentyngdRad.text = .Txt
                            Else
                                cyraDex.Construction.Lastnedrakning.LastVaning.EgentyngdRad.text = "0"
                            End If
                        Case 1
                            If Not .Txt = Nothing Then
                                cyraDex.Construction.Lastnedrakning.LastVaning.EgentyngdRad.InfYta = .Txt
                            Else
                                cyraDex.Construction.Lastnedrakning.LastVaning.EgentyngdRad.InfYta = "0"
                            End If

                        Case 2
                            If Not .Txt = Nothing Then
                                cyraDex.Construction.Lastnedrakning.LastVaning.EgentyngdRad.Qinp = .Txt
                            Else
                                cyraDex.Construction.Lastnedrakning.LastVaning.EgentyngdRad.Qinp = "0"
                            End If
                    End Select
                Next col

            End While

            CurrentLastVaning.AntalRader_Egentyngd = iRowCount

        End With
        CurrentLastVaning = Nothing

    End Sub

    ''' <summary>
    ''' Same copy as SetDataToGridEditEgenvikt, except that column 0 is written through the numeric
    ''' Num property from the row's group number.
    ''' </summary>
    Private Sub SetDataToGridEditNyttigLast()

        Dim CurrentLastVaning As clsLastVaning

        With Me.gridNyttiglast

            .Clear()

            CurrentLastVaning = cyraDex.Construction.Lastnedrakning.LastVaning

            For row As Integer = 0 To CurrentLastVaning.AntalRader_NyttigLast - 1

                CurrentLastVaning.NyttigLastRad_Current = row

                .CurrentRow = row

                For col As Integer = 0 To .NumberOfCols - 1

                    .CurrentCol = col
                    Select Case col

                        Case 0
                            .Num = CurrentLastVaning.NyttigLastRad.Grp.num
                        Case 1
                            .Txt = CurrentLastVaning.NyttigLastRad.text
                        Case 2
                            .Txt = CurrentLastVaning.NyttigLastRad.InfYta
                        Case 3
                            .Txt = CurrentLastVaning.NyttigLastRad.BelYta

                    End Select

                Next col
            Next row
        End With
        CurrentLastVaning = Nothing

    End Sub

    ''' <summary>
    ''' Mirror of GetDataFromGridEgenvikt for imposed loads. The group number in column 0 is copied
    ''' straight from Num, while blank text cells become "0".
    ''' </summary>
    Private Sub GetDataFromGridNyttigLast()

        Dim iRowCount As Short = 0
        Dim CurrentLastVaning As clsLastVaning

        With Me.gridNyttiglast

            CurrentLastVaning = cyraDex.Construction.Lastnedrakning.LastVaning

            While Not .eof(iRowCount)

                CurrentLastVaning.NyttigLastRad_Current = iRowCount
                iRowCount = iRowCount + 1

                For col As Integer = 0 To .NumberOfCols - 1

                    .CurrentCol = col
                    Select Case col

                        Case 0
                            CurrentLastVaning.NyttigLastRad.Grp.num = .Num
                        Case 1
                            If Not .Txt = Nothing Then
                                CurrentLastVaning.NyttigLastRad.text = .Txt
                            Else
                                CurrentLastVaning.NyttigLastRad.text = "0"
                            End If
                        Case 2
                            If Not .Txt = Nothing Then
                                CurrentLastVaning.NyttigLastRad.InfYta = .Txt
                            Else
                                CurrentLastVaning.NyttigLastRad.InfYta = "0"
                            End If
                        Case 3
                            If Not .Txt = Nothing Then
                                CurrentLastVaning.NyttigLastRad.BelYta = .Txt
                            Else
                                CurrentLastVaning.NyttigLastRad.BelYta = "0"
                            End If
                    End Select
                Next col

            End While

            CurrentLastVaning.AntalRader_NyttigLast = iRowCount

        End With
        CurrentLastVaning = Nothing

    End Sub

    Private Sub buttonTaBortNyttigLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' For each selected cell, the model's imposed-load row is pointed at that cell's row and
        ' the row count is lowered by one. GetDataFromGridNyttigLast then rewrites the rows from
        ' the grid and resets AntalRader_NyttigLast to the number of grid rows read.
        For Each c In Me.gridNyttiglast.SelectedCells
            cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad_Current = c.RowIndex
            cyraDex.Construction.Lastnedrakning.LastVaning.AntalRader_NyttigLast -= 1
        Next c
        GetDataFromGridNyttigLast()

    End Sub

    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridEgenvikt.CellEndEdit, _
                                                                                                                               gridNyttiglast.CellEndEdit

    End Sub
End Class
