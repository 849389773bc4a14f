' Shows and edits the list of reinforcement entries held by AsBending.BendingList in the GridEdit
' grid, one row per entry. Grid_Init builds the columns from the language setting and two flags on
' AsBending: ifShowSpacing swaps the area column for bar spacing, and ifCalcLb drops the two
' anchorage-length columns. SetDataToGridEdit copies the list into the grid and GetDataFromGrid
' copies the grid back into the list. Whenever a flag is toggled, the grid is first read back,
' then rebuilt, then refilled, so values are stored under the column meaning they were typed in.
Option Strict Off
Option Explicit On

Public Class dlgAsBojning
    Private Indatatyp As Short
    Private kantComboBox As DataGridViewComboBoxColumn
    Private refComboBox As DataGridViewComboBoxColumn
    ''' <summary>
    ''' Labels for the two sides, chosen by language in Grid_Init and read by both copy methods;
    ''' index 0 maps to enumEnvelope.min and index 1 to max.
    ''' </summary>
    Private sz() As String
    ''' <summary>
    ''' Must be assigned before the form loads, because Grid_Init reads its flags and limits during
    ''' the Load event.
    ''' </summary>
    Public AsBending As clsAsBending


    Private Sub dlgAsBojning_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        btnReCalc.Visible = False
        Grid_Init()
    End Sub

    ''' <summary>
    ''' Rebuilds the column layout, labels, tooltips, limits and widths, and it runs again each time
    ''' a flag changes. Column order follows enumInputCol, which also indexes refHeader and
    ''' myDelningTip, so the header arrays, the tooltip arrays and the enum must keep the same
    ''' order.
    ''' </summary>
    Private Sub Grid_Init()

        Static ahMax As Short = 100
        Dim refHeader() As String
        Dim myDelningTip() As String
        Dim myDelningHead As String
        Dim myRefBendHeader() As String
        Dim myRefJoinHeader() As String
        Dim myDelningTipEng() As String
        Dim myDelningTipSv() As String
        Dim myTop() As String
        Dim myBottom() As String
        Dim myLbvHead As String

        myRefBendHeader = {"Desc", "Top/Bottom", "Area [mm²]", "Ref",
                           "xBeg [m]", "xEnd",
                           "Layer", "Diam [mm]", "Lbv [m]", "Lbh [m]"}
        myRefJoinHeader = {"Beskr", "Ök/Uk", "Area [mm²]", "Ref",
                           "xStart [m]", "xSlut",
                           "Lager", "Diam [mm]", "Lbv [m]", "Lbh [m]"}

        myDelningTipEng = {"", "Rebar spacing [mm]", "Rebar area [mm²]", "Reference",
                           "x coordinate left from ref [m]", "x coordinate right from ref [m]",
                           "Layer", "Rebar diamter [mm]", "Anchorage length [m]", "Anchorage length [m]"}

        myDelningTipSv = {"", "Delning [mm]", "Armeringsarea [mm²]", "Referens",
                          "vänster x-koordinat från ref [m]", "höger x-koordinat från ref [m]",
                          "Lager", "Armeringsdiameter [mm]", "Förankringslängd [m]", "Förankringslängd [m]"}

        myTop = {"Top", "Bottom"}
        myBottom = {"Ök", "Uk"}
        myDelningHead = "Spacing"
        myLbvHead = "Delning"

        ' In Swedish the side labels become Ök/Uk and the spacing header becomes the Swedish word;
        ' otherwise the English arrays and "Spacing" are kept.
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            refHeader = myRefJoinHeader
            myDelningTip = myDelningTipSv
            sz = myBottom
            myDelningHead = myLbvHead
        Else
            refHeader = myRefBendHeader
            myDelningTip = myDelningTipEng
            sz = myTop
        End If

        ' Two DataGridViewComboBoxColumn objects are added here, filled from sz and from the
        ' descriptions in clsRef.Items.
        With GridEdit
            .CornerLabel = "Id"
            .NumberOfCols = 1
            kantComboBox = New DataGridViewComboBoxColumn
            With kantComboBox
                .HeaderText = refHeader(enumInputCol.Top_Bottom)
                .Name = refHeader(enumInputCol.Top_Bottom)
                .Items.AddRange(sz)
            End With
            .Columns.Add(kantComboBox)
            .NumberOfCols = 3
            refComboBox = New DataGridViewComboBoxColumn
            With refComboBox
                .HeaderText = refHeader(enumInputCol.Ref)
                .Name = refHeader(enumInputCol.Ref)
                For Each ref As structRef In clsRef.Items
                    .Items.Add(ref.desc)
                Next
            End With
            .Columns.Add(refComboBox)

            ' With ifCalcLb set, only eight columns are built, so the Lbv and Lbh columns (indexes
            ' 8 and 9) are neither shown nor read back by GetDataFromGrid.
            If AsBending.ifCalcLb.Value Then

                .NumberOfCols = 8

            Else

                .NumberOfCols = 10

            End If


            .NumberOfRows = ahMax


            For i As Short = 0 To .NumberOfCols - 1

                .CurrentCol = i
                .ColLabel = refHeader(i)

                ' The area column carries either spacing or area. The spacing tooltip is the array
                ' entry just before the area one: index 1, "Rebar spacing [mm]", against index 2,
                ' "Rebar area [mm²]".
                If i = enumInputCol.Area Then

                    If AsBending.ifShowSpacing.Value Then

                        .ColLabel = myDelningHead
                        .ToolTip = myDelningTip(enumInputCol.Area - 1)

                    Else

                        .ColLabel = refHeader(i)
                        .ToolTip = myDelningTip(enumInputCol.Area)

                    End If

                Else

                    .ColLabel = refHeader(i)

                End If

                Select Case i

                    Case enumInputCol.Desc
                        .ControlTyp = enumControlTyp.eEditText
                        .ColAlign = DataGridViewContentAlignment.MiddleLeft
                        .ColWidth = 60

                    Case enumInputCol.Top_Bottom

                        Dim tmpItems As String
                        .ControlTyp = enumControlTyp.eEditCombo
                        tmpItems = Nothing
                        ' Joins the labels with "|" into the string form the grid expects for
                        ' combo items, for example "Top|Bottom".
                        For Each Item As String In sz
                            If tmpItems = Nothing Then
                                tmpItems = Item
                            Else
                                tmpItems = tmpItems & "|" & Item
                            End If
                        Next
                        .ComboBoxItems = tmpItems
                        .ColWidth = 70

                    Case enumInputCol.Area
                        .ControlTyp = enumControlTyp.eEdittal
                        ' The limits are multiplied by 1,000,000, the factor from m² to the mm²
                        ' named in the header, so a bound of 0.0001 becomes 100.
                        .ColMinTal = CSng(AsBending.BendingList.Area.MinTal * 1000000.0#)
                        .ColMaxTal = CSng(AsBending.BendingList.Area.MaxTal * 1000000.0#)
                        .ColFormat = AsBending.BendingList.Area.FormatTal
                        If AsBending.ifShowSpacing.Value Then .ToolTip = myDelningTip(enumInputCol.Area - 1) Else .ToolTip = myDelningTip(enumInputCol.Area)
                        .ColWidth = 50

                    Case enumInputCol.Ref
                        .ControlTyp = enumControlTyp.eEditCombo
                        Dim tmpItems As String = Nothing
                        ' Builds the same "|"-separated item string from every reference
                        ' description, in the order of clsRef.Items.
                        For Each ref As structRef In clsRef.Items
                            If tmpItems = Nothing Then
                                tmpItems = ref.desc
                            Else
                                tmpItems = tmpItems & "|" & ref.desc
                            End If
                        Next
                        .ComboBoxItems = tmpItems
                        .ToolTip = myDelningTip(enumInputCol.Ref)
                        .ColWidth = 70

                    Case enumInputCol.xBeg
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = CSng(AsBending.BendingList.xBeg.MinTal)
                        .ColMaxTal = CSng(AsBending.BendingList.xBeg.MaxTal)
                        .ColFormat = AsBending.BendingList.xBeg.FormatTal
                        .ToolTip = myDelningTip(enumInputCol.xBeg)
                        .ColWidth = 40

                    Case enumInputCol.xEnd
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = CSng(AsBending.BendingList.xEnd.MinTal)
                        .ColMaxTal = CSng(AsBending.BendingList.xEnd.MaxTal)
                        .ColFormat = AsBending.BendingList.xEnd.FormatTal
                        .ToolTip = myDelningTip(enumInputCol.xEnd)
                        .ColWidth = 40

                    Case enumInputCol.Layer
                        .ControlTyp = enumControlTyp.eEdittal
                        ' Layer numbers are limited to 1 through 10.
                        .ColMinTal = 1.0!
                        .ColMaxTal = 10.0!
                        .ToolTip = myDelningTip(enumInputCol.Layer)
                        .ColWidth = 40

                    Case enumInputCol.Diam
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = CSng(AsBending.BendingList.diam.MinTal)
                        .ColMaxTal = CSng(AsBending.BendingList.diam.MaxTal)
                        .ColFormat = AsBending.BendingList.diam.FormatTal
                        ' The diameter column is flagged for conversion to mm, matching its "[mm]"
                        ' header.
                        .ColConvert2mm = True
                        .ToolTip = myDelningTip(enumInputCol.Diam)
                        .ColWidth = 40

                    Case enumInputCol.Lbv
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = CSng(AsBending.BendingList.Lbj.MinTal)
                        .ColMaxTal = CSng(AsBending.BendingList.Lbj.MaxTal)
                        .ColFormat = AsBending.BendingList.Lbj.FormatTal
                        .ToolTip = myDelningTip(enumInputCol.Lbv)
                        .ColWidth = 40

                    Case enumInputCol.Lbh
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = CSng(AsBending.BendingList.Lbk.MinTal)
                        .ColMaxTal = CSng(AsBending.BendingList.Lbk.MaxTal)
                        .ColFormat = AsBending.BendingList.Lbk.FormatTal
                        .ToolTip = myDelningTip(enumInputCol.Lbh)
                        .ColWidth = 40

                End Select
            Next i

            ' Row labels, row height and column widths are set before SetFrmSize fits the form
            ' around the grid and the buttons. The generate button is then aligned with the OK
            ' button's row.
            .SetRowLabels()
            .SetRowHeight(18)
            .Adjust(15 + 5)
            .ColumnHeaderLines = enumColumnHeaderLines.e2linesoftext
            .SetFrmSize(Me, btnReCalc, OKButton, 30)
            btnGenAsBojning.Top = OKButton.Top

        End With

        Indatatyp = 0

        OKButton.Text = basCyraDex.cyraDex.frm.OKButtonCaptionStang()
        btnReCalc.Text = basCyraDex.cyraDex.frm.OKButtonCaptionReCalc()

    End Sub

    ''' <summary>
    ''' After each cell edit, the whole list is rewritten from the grid.
    ''' </summary>
    Private Sub GridEdit_CellEndEdit(
        ByVal sender As System.Object,
        ByVal e As System.EventArgs) _
    Handles GridEdit.CellEndEdit

        GetDataFromGrid()

    End Sub

    ''' <summary>
    ''' The grid is rebuilt here because the flags on AsBending may differ from the last time the
    ''' form was shown. Assigning Checked raises CheckedChanged, not Click, so the click handlers
    ''' below do not fire here.
    ''' </summary>
    Private Sub dlgAsBojning_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown

        Grid_Init()
        SetDataToGridEdit()

        chkGeDelning.Checked = AsBending.ifShowSpacing.lValue <> 0
        chkCalcLb.Checked = AsBending.ifCalcLb.lValue <> 0

    End Sub
    ''' <summary>
    ''' The grid is read back before the flag changes. Without that, a value typed as an area could
    ''' be saved as a spacing, or the reverse, once the column meaning switches.
    ''' </summary>
    Private Sub chkCalcLb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkCalcLb.Click
        GetDataFromGrid()
        AsBending.ifCalcLb.Value = chkCalcLb.Checked
        Grid_Init()
        SetDataToGridEdit()
    End Sub
    Private Sub chkGeDelning_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkGeDelning.Click
        GetDataFromGrid()
        AsBending.ifShowSpacing.Value = chkGeDelning.Checked
        Grid_Init()
        SetDataToGridEdit()
    End Sub

    ''' <summary>
    ''' The form is hidden rather than closed, so the instance and its AsBending stay available to
    ''' the caller.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        GetDataFromGrid()
        Me.Hide()
    End Sub

    Private Sub btnReCalc_Click(sender As Object, e As EventArgs) Handles btnReCalc.Click
        GetDataFromGrid()
    End Sub

    ''' <summary>
    ''' After the modal generation dialog returns, the grid is refilled so it shows whatever that
    ''' dialog left in the list.
    ''' </summary>
    Private Sub btnGenAsBojning_Click(sender As Object, e As EventArgs) Handles btnGenAsBojning.Click

        My.Forms.dlgGenAsBojning.asbojning = basCyraDex.cyraDex.Construction.CurrentReinforcment.AsBending

        basCyraDex.cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgGenAsBojning)

        SetDataToGridEdit()

    End Sub

    ''' <summary>
    ''' Clears the grid, then fills one row per list entry. An empty list leaves the grid empty.
    ''' </summary>
    Private Sub SetDataToGridEdit()

        With GridEdit

            .Clear()

            For row As Short = 0 To AsBending.BendingList.count() - 1

                ' Load makes entry number row the current one, so the field reads below refer to
                ' that entry.
                AsBending.BendingList.Load(row)

                For col As Short = 0 To .NumberOfCols - 1

                    .CurrentRow = row
                    .CurrentCol = col

                    Select Case col

                        Case enumInputCol.Desc
                            .Txt = AsBending.BendingList.Littera

                        Case enumInputCol.Top_Bottom
                            Dim index As Integer = 0
                            ' enumEnvelope.min is shown as sz(0) (Top or Ök), and every other
                            ' envelope value as sz(1).
                            If AsBending.BendingList.Envelope = enumEnvelope.min Then index = 0 Else index = 1
                            .Txt = sz(index)

                        Case enumInputCol.Area
                            ' The same column shows Delning when spacing is on and Area.numbase
                            ' when it is off.
                            If AsBending.ifShowSpacing.Value Then
                                .Num = AsBending.BendingList.Delning
                            Else
                                .Num = AsBending.BendingList.Area.numbase
                            End If


                        Case enumInputCol.Ref
                            .Txt = AsBending.BendingList.Ref.txt

                        Case enumInputCol.xBeg
                            .Num = AsBending.BendingList.xBeg.num

                        Case enumInputCol.xEnd
                            .Num = AsBending.BendingList.xEnd.num

                        Case enumInputCol.Layer
                            .Num = AsBending.BendingList.Layer.num

                        Case enumInputCol.Diam
                            .Num = AsBending.BendingList.diam.num

                        Case enumInputCol.Lbv
                            .Num = AsBending.BendingList.Lbj.num

                        Case enumInputCol.Lbh
                            .Num = AsBending.BendingList.Lbk.num

                        Case Else
                            'not used

                    End Select

                Next

            Next

        End With

    End Sub

    ''' <summary>
    ''' Empties the list, then saves one entry for each grid row, starting at row 0 and stopping at
    ''' the first row for which eof is true. Each row's cells are written into the current list
    ''' fields, then Save(row) stores them as entry row.
    ''' </summary>
    Private Sub GetDataFromGrid()

        Dim row As Short = 0

        AsBending.BendingList.clear()

        Do While Not GridEdit.eof(row)

            For col As Short = GridEdit.NumberOfCols - 1 To 0 Step -1

                GridEdit.CurrentCol = col

                Select Case col

                    Case enumInputCol.Desc
                        AsBending.BendingList.Littera = GridEdit.Txt

                    Case enumInputCol.Top_Bottom

                        ' Only text equal to sz(0) gives min; any other text, an empty cell
                        ' included, gives max.
                        If GridEdit.Txt = sz(0) Then
                            AsBending.BendingList.Envelope = enumEnvelope.min
                        Else
                            AsBending.BendingList.Envelope = enumEnvelope.max
                        End If

                    Case enumInputCol.Area
                        If AsBending.ifShowSpacing.Value Then
                            ' CShort rounds the cell number to a whole spacing, and a value
                            ' outside the Short range raises an overflow error.
                            AsBending.BendingList.Delning = CShort(GridEdit.Num)
                        Else
                            AsBending.BendingList.Area.numbase = GridEdit.Num
                        End If

                    Case enumInputCol.Ref
                        AsBending.BendingList.Ref.txt = GridEdit.Txt

                    Case enumInputCol.xBeg
                        AsBending.BendingList.xBeg.num = GridEdit.Num

                    Case enumInputCol.xEnd
                        AsBending.BendingList.xEnd.num = GridEdit.Num

                    Case enumInputCol.Layer
                        ' CInt rounds the layer to a whole number.
                        AsBending.BendingList.Layer.num = CInt(GridEdit.Num)

                    Case enumInputCol.Diam
                        AsBending.BendingList.diam.num = GridEdit.Num

                    Case enumInputCol.Lbv
                        AsBending.BendingList.Lbj.num = GridEdit.Num
                        ' Debug.Print writes only in debug builds.
                        Debug.Print("Get" & AsBending.BendingList.Littera & vbTab & CStr(AsBending.BendingList.Lbj.num))

                    Case enumInputCol.Lbh
                        AsBending.BendingList.Lbk.num = GridEdit.Num

                    Case Else

                End Select

            Next

            ' Stores the fields just set as entry number row. Rows are numbered in grid order, so
            ' list order follows grid order.
            AsBending.BendingList.Save(row)

            row = row + 1

        Loop

    End Sub

    ''' <summary>
    ''' Empty handler; the copy back to the list happens in the other CellEndEdit handler above.
    ''' </summary>
    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridEdit.CellEndEdit


    End Sub

    ''' <summary>
    ''' Grid column indexes. They also index refHeader and the tooltip arrays, so values must stay 0
    ''' to 9 in this order.
    ''' </summary>
    Public Enum enumInputCol
        Desc = 0
        Top_Bottom = 1
        Area = 2
        Ref = 3
        xBeg = 4
        xEnd = 5
        Layer = 6
        Diam = 7
        Lbv = 8
        Lbh = 9
    End Enum


End Class
