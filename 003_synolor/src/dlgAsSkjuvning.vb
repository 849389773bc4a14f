''' <summary>
''' A dialog for editing the rows of shear reinforcement held in AsSkjuvning.Data, using a
''' nine-column grid. Grid_Init builds the columns, with their labels, tooltips, ranges, formats and
''' combo items, when the form loads, when it is shown, and when either checkbox is clicked.
''' SetDataToGridEdit copies each stored row into the grid through Data.Load(row). GetDataFromGrid
''' clears Data and writes each grid row back with Data.Save(row). Column 1 holds either spacing or
''' area depending on omGeDelning, so the grid is read under the old flag before the flag changes
''' and the grid is rebuilt. AsSkjuvning must be assigned before the form loads, because Grid_Init
''' reads its limits.
''' </summary>
Public Class dlgAsSkjuvning
    Dim Indatatyp As Short
    ''' <summary>
    ''' A new combo column is created on every Grid_Init and filled with the desc of each
    ''' clsRef.Items entry.
    ''' </summary>
    Private refComboBox As DataGridViewComboBoxColumn
    ''' <summary>
    ''' All reads and writes go through Data, which acts as a one-row buffer that Load(row) fills
    ''' and Save(row) stores by index.
    ''' </summary>
    Public AsSkjuvning As clsAsShear
    ''' <summary>
    ''' Values 0 to 8 match the grid column indexes and the positions in the label and tooltip
    ''' arrays; SetDataToGridEdit and GetDataFromGrid use the same order as literal numbers, so a
    ''' reorder must change all three.
    ''' </summary>
    Public Enum enumInputCol
        Desc
        Area
        Ref
        xBeg
        xEnd
        Diam
        Alpha
        Teta
        NoLegs
    End Enum
    Private Sub dlgAsSkjuvning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid_Init()
        btnReCalc.Visible = False
    End Sub

    Private Sub Grid_Init()
        'Byte måtten Antal rader och kolumner
        Static NumberOfRows As Short = 30

        Dim Labels1() As String
        Dim ToolTip() As String
        Dim label1 As String
        ' Skräddarsy grid 
        Dim LabelsEn As String() = New String(8) {"Desc", "Area", "Ref", "xBeg", "xEnd", "Diam", "Alpha", "Teta", "No. legs"}
        Dim LabelsSw As String() = New String(8) {"Beskr", "Area", "Ref", "xStart", "xSlut", "Diam", "Alpha", "Teta", "Antal skär"}
        Dim ToolTipEn As String() = New String(8) {"spacing [mm]", "area [mm2]", "Reference", "left x coordinate", "right x coordinate", _
                                                   "diameter", "angle", "strut angle 45=1/34=1,5/22=2,5", "Number of legs"}
        Dim ToolTipSw As String() = New String(8) {"delning [mm]", "area [mm2]", "Reference", "vänster x-koordinat", "höger x-koordinat", _
                                                   "diameter", "vinkel", "Trycksträvans lutning 45=1/34=1,5/22=2,5", "Antal skär"}
        Dim label1En As String = "Spacing"
        Dim label1Sw As String = "Delning"

        If (clsfrm.CurrentLanguage = enumLanguage.Sv) Then
            Labels1 = LabelsSw
            ToolTip = ToolTipSw
            label1 = label1Sw
        Else
            Labels1 = LabelsEn
            ToolTip = ToolTipEn
            label1 = label1En
        End If


        ' The column count goes 9, then 2 while refComboBox is appended, then back to 9; the loop
        ' below configures whatever columns exist after the last setting.
        With GridEdit
            .CornerLabel = "Id"
            .NumberOfCols = 9
            .NumberOfRows = NumberOfRows
            .NumberOfCols = 2

            ' Skapa ComboBox
            refComboBox = New DataGridViewComboBoxColumn()
            refComboBox.HeaderText = Labels1(enumInputCol.Ref)
            refComboBox.Name = Labels1(enumInputCol.Ref)
            For Each struct As structRef In clsRef.Items
                refComboBox.Items.Add(struct.desc)
            Next struct
            .Columns.Add(refComboBox)

            .NumberOfCols = 9
            .NumberOfRows = NumberOfRows

            For col As Short = 0 To .NumberOfCols - 1
                ' Properties set after CurrentCol apply to that column only.
                .CurrentCol = col
                .ColLabel = Labels1(col)

                Select Case col
                    'beskrivningstext                 
                    Case CType(enumInputCol.Desc, Short)
                        .ControlTyp = enumControlTyp.eEditText

                    Case CType(enumInputCol.Area, Short)
                        .ControlTyp = enumControlTyp.eEdittal
                        ' The limits are scaled by 1,000,000 to match the mm² in the tooltip, e.g.
                        ' a MaxTal of 0.001 becomes 1000.
                        .ColMinTal = CSng(AsSkjuvning.Data.Area.MinTal * 1000000)
                        .ColMaxTal = CSng(AsSkjuvning.Data.Area.MaxTal * 1000000)
                        .ColFormat = AsSkjuvning.Data.Area.FormatTal

                    Case CType(enumInputCol.Ref, Short)
                        .ControlTyp = enumControlTyp.eEditCombo
                        ' Builds a pipe-joined list such as "A|B|C"; the first desc starts the
                        ' string so there is no leading pipe.
                        Dim combostring As String = Nothing
                        For Each struct As structRef In clsRef.Items
                            If combostring = Nothing Then
                                combostring = struct.desc
                            Else
                                combostring = combostring + "|" + struct.desc
                            End If
                        Next struct
                        .ComboBoxItems = combostring
                        .ToolTip = ToolTip(col)
                        .ColWidth = 70

                    Case CType(enumInputCol.xBeg, Short)
                        .ToolTip = ToolTip(col)
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = CSng(AsSkjuvning.Data.xBeg.MinTal)
                        .ColMaxTal = CSng(AsSkjuvning.Data.xBeg.MaxTal)
                        .ColFormat = AsSkjuvning.Data.xBeg.FormatTal

                    Case CType(enumInputCol.xEnd, Short)
                        .ToolTip = ToolTip(col)
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = CSng(AsSkjuvning.Data.xEnd.MinTal)
                        .ColMaxTal = CSng(AsSkjuvning.Data.xEnd.MaxTal)
                        .ColFormat = AsSkjuvning.Data.xEnd.FormatTal

                    Case CType(enumInputCol.Diam, Short)
                        .ToolTip = ToolTip(col)
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = CSng(AsSkjuvning.Data.Diameter.MinTal)
                        .ColMaxTal = CSng(AsSkjuvning.Data.Diameter.MaxTal)
                        .ColFormat = AsSkjuvning.Data.Diameter.FormatTal
                        ' Only the diameter column asks the grid to convert its entry to mm.
                        .ColConvert2mm = True

                    Case CType(enumInputCol.Alpha, Short)
                        .ToolTip = ToolTip(col)
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = CSng(AsSkjuvning.Data.Alpha.MinTal)
                        .ColMaxTal = CSng(AsSkjuvning.Data.Alpha.MaxTal)
                        .ColFormat = AsSkjuvning.Data.Alpha.FormatTal

                    Case CType(enumInputCol.Teta, Short)
                        .ToolTip = ToolTip(col)
                        .ControlTyp = enumControlTyp.eEdittal
                        ' Teta takes its limits and format from direct properties of Data rather
                        ' than from a field object like the other numeric columns.
                        .ColMinTal = AsSkjuvning.Data.TetaMinTal
                        .ColMaxTal = AsSkjuvning.Data.TetaMaxTal
                        .ColFormat = AsSkjuvning.Data.TetaFormatTal

                    Case CType(enumInputCol.NoLegs, Short)
                        .ToolTip = ToolTip(col)
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = CSng(AsSkjuvning.Data.AntalSkar.MinTal)
                        .ColMaxTal = CSng(AsSkjuvning.Data.AntalSkar.MaxTal)
                        .ColFormat = AsSkjuvning.Data.AntalSkar.FormatTal
                        .ColWidth = 60

                End Select
                ' Column 1 is relabelled from the flag: with omGeDelning it shows the spacing
                ' label and the spacing tooltip stored at index Desc, otherwise the area label and
                ' tooltip.
                If (col = CType(enumInputCol.Area, Short)) Then
                    If (AsSkjuvning.Data.omGeDelning.Value) Then
                        .ColLabel = label1  'ändra kolumn 1 Delning
                        .ToolTip = ToolTip(CInt(enumInputCol.Desc))
                    Else
                        .ColLabel = Labels1(col)  ' använd orginalet
                        .ToolTip = ToolTip(CInt(enumInputCol.Area))
                    End If
                Else
                    .ColLabel = Labels1(col)  ' använd orginalet för resten av kolumnerna
                End If

            Next col

            .SetRowLabels()         ' Radlabels, Rad1, Rad2, Rad3, ..
            .SetRowHeight(18)       ' Radhöjden 18
            .Adjust(20)             ' Justera col.bredd, minsta bredd=20
            .SetFrmSize(Me, btnReCalc, OKButton, 35)
        End With

        Indatatyp = 0
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
        btnReCalc.Text = cyraDex.frm.OKButtonCaptionReCalc()

    End Sub

    ''' <summary>
    ''' Every finished cell edit rewrites all of Data from the grid, so Data stays in step with what
    ''' is on screen.
    ''' </summary>
    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit
        GetDataFromGrid()
    End Sub

    ''' <summary>
    ''' The grid is rebuilt a second time after Load and then filled. The checkboxes are set
    ''' afterwards in code, which does not raise their Click handlers, so no extra round trip runs
    ''' here.
    ''' </summary>
    Private Sub dlgAsSkjuvning_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Grid_Init()
        SetDataToGridEdit()
        chkGeDelning.Checked = AsSkjuvning.Data.omGeDelning.Value
        chkGeCotTeta.Checked = AsSkjuvning.Data.omGeCotTeta.Value
    End Sub

    ''' <summary>
    ''' The order matters: the grid is read while omGeDelning still has its old value, so column 1
    ''' goes into the right field (Delning or Area). Then the flag flips, the labels are rebuilt and
    ''' the grid is refilled so column 1 shows the other quantity.
    ''' </summary>
    Private Sub chkGeDelning_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkGeDelning.Click
        GetDataFromGrid()
        AsSkjuvning.Data.omGeDelning.Value = chkGeDelning.Checked
        Grid_Init()
        SetDataToGridEdit()
    End Sub

    ''' <summary>
    ''' Same read, flip, rebuild and refill pattern as for spacing, keeping grid and Data in step
    ''' when the cot teta option changes.
    ''' </summary>
    Private Sub chkGeCotTeta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkGeCotTeta.Click
        GetDataFromGrid()
        AsSkjuvning.Data.omGeCotTeta.Value = chkGeCotTeta.Checked
        Grid_Init()
        SetDataToGridEdit()
    End Sub

    Private Sub mnuFileOpen_Click()
        Dim FName As String = ""
        If Not FName = Nothing Then
            AsSkjuvning.Data.GetValuesFromCsvFile(FName)
            SetDataToGridEdit()
        End If
    End Sub

    ''' <summary>
    ''' Saves the grid and hides the form rather than closing it, so the caller can still read
    ''' AsSkjuvning afterwards.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        GetDataFromGrid()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Only stores the grid into Data; the button is hidden in Load.
    ''' </summary>
    Private Sub btnReCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReCalc.Click
        GetDataFromGrid()
    End Sub

    ''' <summary>
    ''' Round trip from grid to Data and back, which redisplays values as Data holds them.
    ''' </summary>
    Private Sub Update_()
        GetDataFromGrid()
        SetDataToGridEdit()
    End Sub


    Private Sub SetDataToGridEdit()
        ' Rows 0 to count-1; with no rows the range is 0 to -1 and nothing is written. Load(row)
        ' makes that row current in Data, and the property reads below take their values from it.
        For row As Short = 0 To CShort(AsSkjuvning.Data.count() - 1)
            AsSkjuvning.Data.Load(row)
            For col As Short = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentRow = row
                GridEdit.CurrentCol = col
                Select Case col
                    ' Sätt värden i kolumnerna
                    Case 0    'decriptionstext
                        GridEdit.Txt = AsSkjuvning.Data.Littera

                    Case 1
                        ' Must use the same flag test as GetDataFromGrid so that column 1 is read
                        ' back into the same field it was shown from.
                        If (AsSkjuvning.Data.omGeDelning.Value) Then
                            GridEdit.Num = AsSkjuvning.Data.Delning
                        Else
                            GridEdit.Num = AsSkjuvning.Data.Area.numbase
                        End If

                    Case 2 'refkol
                        GridEdit.Txt = AsSkjuvning.Data.Ref.txt

                    Case 3
                        GridEdit.Num = AsSkjuvning.Data.xBeg.num

                    Case 4
                        GridEdit.Num = AsSkjuvning.Data.xEnd.num

                    Case 5 'diamkol 
                        GridEdit.Num = AsSkjuvning.Data.Diameter.num

                    Case 6 'vinkelkol 
                        GridEdit.Num = AsSkjuvning.Data.Alpha.num

                    Case 7 'kol Teta
                        GridEdit.Num = AsSkjuvning.Data.Teta

                    Case 8 'antal skär
                        GridEdit.Num = AsSkjuvning.Data.AntalSkar.num
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' Data is emptied first and then refilled row by row until GridEdit.eof reports the end, so
    ''' removed rows do not survive.
    ''' </summary>
    Private Sub GetDataFromGrid()
        Dim Row As Short = 0
        AsSkjuvning.Data.clear()
        Do While Not GridEdit.eof(Row)
            ' räkna baklänges för att inte grid automatisk lägger till rader efer inputantalets rader
            For col As Short = GridEdit.NumberOfCols - 1 To 0 Step -1
                GridEdit.CurrentCol = col
                Select Case col
                    Case 0
                        AsSkjuvning.Data.Littera = GridEdit.Txt
                    Case 1 'delning eller area
                        If (AsSkjuvning.Data.omGeDelning.Value) Then
                            ' Spacing is stored as a Short. CShort rounds to the nearest whole
                            ' number (150.6 becomes 151) and overflows above 32767.
                            AsSkjuvning.Data.Delning = CShort(GridEdit.Num)
                        Else
                            AsSkjuvning.Data.Area.numbase = GridEdit.Num
                        End If
                    Case 2 'refkol
                        AsSkjuvning.Data.Ref.txt = GridEdit.Txt
                    Case 3
                        AsSkjuvning.Data.xBeg.num = GridEdit.Num
                    Case 4
                        AsSkjuvning.Data.xEnd.num = GridEdit.Num
                    Case 5 'diamkol 
                        AsSkjuvning.Data.Diameter.num = GridEdit.Num
                    Case 6 'vinkelkol 
                        AsSkjuvning.Data.Alpha.num = GridEdit.Num
                    Case 7 'Kol teta
                        AsSkjuvning.Data.Teta = GridEdit.Num
                    Case 8 'antal skär
                        AsSkjuvning.Data.AntalSkar.num = GridEdit.Num
                End Select
            Next

            ' Stores the buffer at index Row, so rows keep their grid order starting at 0.
            AsSkjuvning.Data.Save(Row)
            Row += 1
        Loop
    End Sub

End Class
