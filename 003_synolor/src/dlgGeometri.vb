''' <summary>
''' Lets the user edit a table of section geometry along a path: x coordinate, top and bottom
''' height, bw, NEd eccentricity and a support flag per row. On Shown, Grid_Init builds six columns
''' whose limits and formats come from the shared model's path and Tvarsnitt objects, then the rows
''' are filled from the model. Every end of a cell edit, line switch, OK or Back writes the whole
''' grid back into the model through GetDataFromGrid. The field line picks which path line is read
''' and written, and the Status property reports which button closed the dialog.
''' </summary>
Public Class dlgGeometri

    Private ToolTipText As New ToolTip
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' Index of the path line being edited; both loading and Update use it, so it must still hold
    ''' the old value while edits are saved.
    ''' </summary>
    Private line As Integer = 0
    Private iAntalRader As Object

    Private Sub Grid_Init()
        ' Row count is taken once, for the line selected when the grid is built.
        iAntalRader = basCyraDex.cyraDex.Construction.Geometry.path.Count(line)

        Dim sColLabel() As String = {"x coord [m]", "h top [mm]", "h bot [mm]", "bw [mm]", "NEd exc [mm]", "Support"}
        Dim sColLanLabel() As String = {"x krd [m]", "h ök [mm]", "h uk [mm]", "bw [mm]", "NEd exc [mm]", "Stöd"}
        Dim sCorner As String = "Section"
        Dim sCornerLan As String = "Snitt"
        Dim sColHeadStrings() As String
        Dim sCornerStr As String

        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            sColHeadStrings = sColLanLabel
            sCornerStr = sCornerLan
        Else
            sColHeadStrings = sColLabel
            sCornerStr = sCorner
        End If

        ' Column order 0 to 5 must match the Select Case blocks in SetDataToGridEdit and
        ' GetDataFromGrid.
        With GridEdit
            .CornerLabel = sCornerStr
            .NumberOfCols = 6
            .NumberOfRows = iAntalRader
            Dim iCol As Short
            For iCol = 0 To .NumberOfCols - 1
                .CurrentCol = iCol
                .ColLabel = sColHeadStrings(iCol)
                Select Case iCol
                    Case 0
                        ' The x coordinate is in metres, so unlike columns 1 to 4 it sets no
                        ' ColConvert2mm.
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = basCyraDex.cyraDex.Construction.Geometry.path.scrd.MinTal
                        .ColMaxTal = basCyraDex.cyraDex.Construction.Geometry.path.scrd.MaxTal
                        .ColFormat = basCyraDex.cyraDex.Construction.Geometry.path.scrd.FormatTal
                        .ColWidth = 50
                    Case 1
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColConvert2mm = True
                        ' Top and bottom height share the h limits and format from Tvarsnitt, not
                        ' limits from the path.
                        .ColMinTal = basCyraDex.cyraDex.Construction.Tvarsnitt.h.MinTal
                        .ColMaxTal = basCyraDex.cyraDex.Construction.Tvarsnitt.h.MaxTal
                        .ColFormat = basCyraDex.cyraDex.Construction.Tvarsnitt.h.FormatTal
                        .ColWidth = 50
                    Case 2
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColConvert2mm = True
                        .ColMinTal = basCyraDex.cyraDex.Construction.Tvarsnitt.h.MinTal
                        .ColMaxTal = basCyraDex.cyraDex.Construction.Tvarsnitt.h.MaxTal
                        .ColFormat = basCyraDex.cyraDex.Construction.Tvarsnitt.h.FormatTal
                        .ColWidth = 50
                    Case 3
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColConvert2mm = True
                        .ColMinTal = basCyraDex.cyraDex.Construction.Tvarsnitt.bw.MinTal

                        .ColMaxTal = basCyraDex.cyraDex.Construction.Tvarsnitt.bw.MaxTal
                        .ColFormat = basCyraDex.cyraDex.Construction.Tvarsnitt.bw.FormatTal
                        .ColWidth = 50
                    Case 4
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColConvert2mm = True
                        .ColMinTal = basCyraDex.cyraDex.Construction.Geometry.path.Nexc.MinTal
                        .ColMaxTal = basCyraDex.cyraDex.Construction.Geometry.path.Nexc.MaxTal
                        ' Eccentricity is shown with format "0", so as whole millimetres.
                        .ColFormat = "0"
                        .ColWidth = 60
                    Case 5
                        ' Support is a text column, filled from and written to Support.ValueJN.
                        .ControlTyp = enumControlTyp.eEditText
                        .ColWidth = 70
                End Select
            Next iCol

            .SetRowLabels()
            .SetRowHeight(18)
            .Adjust(20)
            .ColumnHeaderLines = enumColumnHeaderLines.e2linesoftext
            ' SetFrmSize lays out the form around the grid and the two buttons. The grid and both
            ' buttons then move down 30 and the form grows by 30, so the spacing below them stays
            ' the same.
            .SetFrmSize(Me, btnBacka, OKButton, 12)
            .Top += 30
            Me.Height += 30

            btnBacka.Top += 30
            OKButton.Top += 30
        End With
    End Sub

    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit
        ' Each finished cell edit rewrites every row into the model, not only the changed cell.
        GetDataFromGrid()

    End Sub

    Private Sub dlgGeometriBro11_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Grid_Init()
        cmbLinjeVal.Visible = basCyraDex.bOptionLinjer
        ' When lines are enabled, SetDataToGridEdit is called only from
        ' cmbLinjeVal_SelectedIndexChanged. Without lines, the grid is filled directly here.
        If basCyraDex.bOptionLinjer Then
            cmbLinjeVal.Items.Clear()

            Dim iLine As Short
            For iLine = 0 To clsLines.Count - 1
                cmbLinjeVal.Items.Add(clsLines.desc(iLine))
            Next iLine
            cmbLinjeVal.Text = clsLines.desc(line)
        Else
            SetDataToGridEdit()
        End If


        basCyraDex.cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        ' Starts as eBreak, so a caller reading Status after the dialog is closed any other way
        ' than by OK or Back sees eBreak.
        m_Status = enumDialogStatus.eBreak
    End Sub


    Private Sub cmbLinjeVal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLinjeVal.SelectedIndexChanged
        GetDataFromGrid()
        line = cmbLinjeVal.SelectedIndex
        basCyraDex.cyraDex.Construction.Geometry.path.Line = line
        ' Clears the old values before the new line's rows are written.
        GridEdit.Clear()
        SetDataToGridEdit()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        GetDataFromGrid()
        ' The form is hidden, not closed, so the caller can still read Status afterwards.
        Me.Hide()
        m_Status = enumDialogStatus.eNext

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
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    Private Sub SetDataToGridEdit()
        Dim iRow As Short
        ' Rows run from 0 to Count(line) - 1. Load(iRow) puts that row into the path's current
        ' fields (scrd, hok, huk, bw, Nexc, Support), which are then copied cell by cell.
        For iRow = 0 To basCyraDex.cyraDex.Construction.Geometry.path.Count(line) - 1
            basCyraDex.cyraDex.Construction.Geometry.path.Load(iRow)
            Dim iCol As Short
            For iCol = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentRow = iRow
                GridEdit.CurrentCol = iCol
                Select Case iCol
                    Case 0
                        GridEdit.Num = basCyraDex.cyraDex.Construction.Geometry.path.scrd.num
                    Case 1
                        GridEdit.Num = basCyraDex.cyraDex.Construction.Geometry.path.hok.num
                    Case 2
                        GridEdit.Num = basCyraDex.cyraDex.Construction.Geometry.path.huk.num
                    Case 3
                        GridEdit.Num = basCyraDex.cyraDex.Construction.Geometry.path.bw.num
                    Case 4
                        GridEdit.Num = basCyraDex.cyraDex.Construction.Geometry.path.Nexc.num
                    Case 5
                        GridEdit.Txt = basCyraDex.cyraDex.Construction.Geometry.path.Support.ValueJN
                End Select
            Next iCol
        Next iRow
    End Sub

    Private Sub GetDataFromGrid()
        Dim iRow As Short = 0
        ' Loops until eof reports the end of the grid, so the number of rows saved follows the
        ' grid, not the model's Count.
        While Not GridEdit.eof(iRow)
            Dim iCol As Short
            For iCol = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentCol = iCol
                Select Case iCol
                    Case 0
                        ' Each column's value goes into the path's current field. Update below
                        ' stores that field set as row iRow of the current line.
                        basCyraDex.cyraDex.Construction.Geometry.path.scrd.num = GridEdit.Num
                    Case 1
                        basCyraDex.cyraDex.Construction.Geometry.path.hok.num = GridEdit.Num
                    Case 2
                        basCyraDex.cyraDex.Construction.Geometry.path.huk.num = GridEdit.Num
                    Case 3
                        basCyraDex.cyraDex.Construction.Geometry.path.bw.num = GridEdit.Num
                    Case 4
                        basCyraDex.cyraDex.Construction.Geometry.path.Nexc.num = GridEdit.Num
                    Case 5
                        basCyraDex.cyraDex.Construction.Geometry.path.Support.ValueJN = GridEdit.Txt
                End Select
            Next iCol
            basCyraDex.cyraDex.Construction.Geometry.path.Update(line, iRow)
            iRow += 1
        End While

        ' Runs once after all rows are stored, also when the grid has no rows.
        basCyraDex.cyraDex.Construction.Geometry.path.SetIndataParam()
    End Sub
End Class
