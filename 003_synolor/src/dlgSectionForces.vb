''' <summary>
''' A dialog for editing six columns of minimum and maximum design forces, one grid row per entry of
''' the force object's current line. When shown, it builds the grid, fills it from force and, if
''' bOptionLinjer is set, fills a line selector. Editing a cell, switching line, OK and Back all
''' write the grid back into force row by row. Status is eBreak once the dialog is shown and becomes
''' eNext or ePrevious when OK or Back hides it, so a caller reads it after the dialog closes.
''' </summary>
Public Class dlgSectionForces
    Private m_Status As enumDialogStatus
    Public force As clsSectionForce_bas

    Dim iAntalRader As Integer
    Private Sub Grid_Init()
        ' The grid is sized once from MaxCount, so it can hold the longest line; SetDataToGridEdit
        ' fills only the Count(Line) rows of the current line.
        iAntalRader = force.MaxCount()

        Dim sCornerLabel As String

        Dim sCol() As String = {"NEd min",
                              "MEd min",
                              "VEd min",
                              "NEd max",
                              "MEd max",
                              "VEd max"}

        Dim sCornerLabelSv As String = "Snitt"
        Dim sCornerLabelEn As String = "Section"

        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            sCornerLabel = sCornerLabelSv
        Else
            sCornerLabel = sCornerLabelEn
        End If

        With Me.GridEdit
            .CornerLabel = sCornerLabel
            .NumberOfCols = 6
            .NumberOfRows = iAntalRader

            'heading
            Dim c As Short
            ' Each column takes its limits and format from NEdmin, so all six columns share one
            ' range and number format.
            For c = 0 To .NumberOfCols - 1
                .CurrentCol = c
                .ColLabel = sCol(c)
                .ControlTyp = enumControlTyp.eEdittal

                .ColMinTal = force.NEdmin.MinTal
                .ColMaxTal = force.NEdmin.MaxTal
                .ColFormat = force.NEdmin.FormatTal
            Next

            .SetRowLabels()
            .SetRowHeight(18)

            .Adjust(20)
            .SetFrmSize(Me, btnBacka, OKButton, 12)

            ' After SetFrmSize has sized the form, the grid, the form height and both buttons move
            ' by the same 30, which leaves a strip above the grid and keeps the buttons below it.
            .Top += 30
            Me.Height = Me.Height + 30

            btnBacka.Top += 30
            OKButton.Top += 30
        End With
    End Sub
    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit
        GetDataFromGrid()
    End Sub
    Private Sub dlgSectionForces_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The grid must be built before it is filled, because SetDataToGridEdit relies on
        ' NumberOfCols being set.
        Grid_Init()
        SetDataToGridEdit()
        Me.Text = force.Desc
        cmbLinjeVal.Visible = bOptionLinjer
        If bOptionLinjer Then
            cmbLinjeVal.Items.Clear()
            Dim i As Short
            For i = 0 To clsLines.Count - 1
                cmbLinjeVal.Items.Add(clsLines.desc(i))
            Next
            ' force.Line is used as an index into clsLines, so it must lie between 0 and
            ' clsLines.Count - 1.
            cmbLinjeVal.Text = clsLines.desc(force.Line)
        End If

        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        ' Status is reset here, so a dialog closed without OK or Back reports eBreak.
        m_Status = enumDialogStatus.eBreak
    End Sub
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub
    ''' <summary>
    ''' The grid is saved before Line changes, so any pending edits go to the old line; only then is
    ''' the grid cleared and refilled from the new line.
    ''' </summary>
    Private Sub cmbLinjeVal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLinjeVal.SelectedIndexChanged
        'Spara egenskaper från Gridvy
        GetDataFromGrid()
        'Uppdatera val linje
        force.Line = cmbLinjeVal.SelectedIndex
        'Töm Gridvy
        GridEdit.Clear()
        'Sätt egenskaper till Gridvy
        SetDataToGridEdit()
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set
            m_Status = Value
        End Set
    End Property

    Private Sub mnuFileOpen_Click()

        Dim file As String
        file = ""
        If file = Nothing Then Exit Sub

        force.GetValuesFromCsvFile(file)
        Me.SetDataToGridEdit()
    End Sub

    Private Sub SetDataToGridEdit()
        '22.09
        Dim [iN] As Short = force.Count(force.Line) - 1
        'Sätt data
        Dim i As Short
        ' Load(i) puts row i into the six force properties before they are copied out. With Count
        ' 0, iN is -1 and no row is filled.
        For i = 0 To [iN]
            force.Load(i)
            Dim icol As Short
            For icol = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentRow = i
                GridEdit.CurrentCol = icol
                Select Case icol
                    Case 0
                        GridEdit.Num = force.NEdmin.num
                    Case 1
                        GridEdit.Num = force.MEdmin.num
                    Case 2
                        GridEdit.Num = force.VEdmin.num
                    Case 3
                        GridEdit.Num = force.NEdmax.num
                    Case 4
                        GridEdit.Num = force.MEdmax.num
                    Case 5
                        GridEdit.Num = force.VEdmax.num
                End Select
            Next
        Next
    End Sub

    Private Sub GetDataFromGrid()
        '22.09
        With GridEdit
            Dim irow As Short
            Dim icol As Short
            ' irow starts at 0. Each pass copies the six columns into force and stores them with
            ' Save(irow), and the loop stops at the row where eof is true.
            Do While Not .eof(irow)
                For icol = 0 To .NumberOfCols - 1
                    .CurrentCol = icol
                    Select Case icol
                        Case 0
                            force.NEdmin.num = GridEdit.Num
                        Case 1
                            force.MEdmin.num = GridEdit.Num
                        Case 2
                            force.VEdmin.num = GridEdit.Num
                        Case 3
                            force.NEdmax.num = GridEdit.Num
                        Case 4
                            force.MEdmax.num = GridEdit.Num
                        Case 5
                            force.VEdmax.num = GridEdit.Num
                    End Select
                Next
                'spara
                force.Save(irow)
                irow += 1
            Loop

        End With

    End Sub

End Class
