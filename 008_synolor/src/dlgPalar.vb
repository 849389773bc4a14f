' Lets the user edit the list of piles in a grid and writes the grid back into the pile list. When
' shown, the grid gets one column per input field, and an extra pile-type column for tension
' appears when the construction uses different stiffness. The chosen field list then maps each
' grid column index to a field for both loading and saving. Rows are filled from clsPalFile.List,
' and each finished cell edit, OK or Back rebuilds the pile list from the grid rows. OK and Back
' hide the dialog and record in Status which way the user moved.
Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Public Class dlgPalar
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Outcome read by the caller through Status; set to eBreak when shown and changed only by OK
    ''' (eNext) or Back (ePrevious), so closing the dialog any other way leaves eBreak.
    ''' </summary>
    Dim m_Status As enumDialogStatus
    Dim paltypComboBoxes As DataGridViewComboBoxColumn
    Dim paltypComboBoxesTension As DataGridViewComboBoxColumn
    ''' <summary>
    ''' Identifies each input field; the numeric values double as indexes into the header text array
    ''' in Grid_Init, so the order here must match that array.
    ''' </summary>
    Private Enum enumPalar_indata
        Paltypstd = 0
        Paltypdrag = 1
        Alphagrader = 2
        xkrd = 3
        ykrd = 4
        zkrd = 5
        Lutning = 6
        Langd = 7
    End Enum
    Private cols_drag As List(Of enumPalar_indata)
    Private cols_std As List(Of enumPalar_indata)
    ''' <summary>
    ''' Column map in use: grid column i holds field cols(i). It is assigned in Grid_Init, so
    ''' Grid_Init must run before SetDataToGridEdit or GetDataFromGrid index it.
    ''' </summary>
    Private cols As List(Of enumPalar_indata)
    Public Sub New()
        MyBase.New()
        ' Both layouts share one order; the tension layout only inserts the tension pile type as
        ' the second column, shifting every numeric field one place right.
        cols_drag = New List(Of enumPalar_indata)({enumPalar_indata.Paltypstd,
                                                  enumPalar_indata.Paltypdrag,
                                                  enumPalar_indata.Alphagrader,
                                                  enumPalar_indata.xkrd,
                                                  enumPalar_indata.ykrd,
                                                  enumPalar_indata.zkrd,
                                                  enumPalar_indata.Lutning,
                                                  enumPalar_indata.Langd})


        cols_std = New List(Of enumPalar_indata)({enumPalar_indata.Paltypstd,
                                                  enumPalar_indata.Alphagrader,
                                                  enumPalar_indata.xkrd,
                                                  enumPalar_indata.ykrd,
                                                  enumPalar_indata.zkrd,
                                                  enumPalar_indata.Lutning,
                                                  enumPalar_indata.Langd})
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    Private Sub dlgPalar_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Grid_Init()
    End Sub

    Private Sub Grid_Init()
        Dim ColWidth As Short = 300
        ' Indexed by the enum value, not by the grid column: with cols_std, column 1 is
        ' Alphagrader (value 2), giving the label "Alpha grader", while with cols_drag column 1 is
        ' Paltypdrag and gets "Påltyp drag".
        Dim ColLabel() As String = {"Påltyp std", _
                                   "Påltyp drag", _
                                   "Alpha grader", _
                                   "x-krd [m]", _
                                   "y-krd [m]", _
                                   "z-krd [m]", _
                                   "Lutning N:1", _
                                   "Längd  [m]"}


        ' Standard layout by default; replaced below when tension piles have their own type.
        cols = cols_std

        With GridEdit
            .CornerLabel = "Påle"

            .NumberOfCols = 0
            ' Each pile-type column offers every description from clsPalDataFile.List; cells hold
            ' descriptions, which SetDataToGridEdit and GetDataFromGrid translate to and from keys
            ' with GetDesc and GetKey.
            paltypComboBoxes = New System.Windows.Forms.DataGridViewComboBoxColumn
            paltypComboBoxes.HeaderText = clsPalData.ToolTip
            paltypComboBoxes.Name = "cmb"
            paltypComboBoxes.Width = 120

            For Each data As clsPalData In clsPalDataFile.List
                paltypComboBoxes.Items.Add(data.desc)
            Next

            .Columns.Add(paltypComboBoxes)

            ' With different stiffness a second combo column for the tension pile type is added
            ' and the tension layout chosen, so cols.Count becomes eight instead of seven.
            If cyraDex.Construction.DifferentStiffnes.Value = True Then
                cols = cols_drag
                paltypComboBoxesTension = New System.Windows.Forms.DataGridViewComboBoxColumn
                paltypComboBoxesTension.HeaderText = clsPalData.ToolTip
                paltypComboBoxesTension.Name = "cmb"
                paltypComboBoxesTension.Width = 120

                For Each data As clsPalData In clsPalDataFile.List
                    paltypComboBoxesTension.Items.Add(data.desc)
                Next


                .Columns.Add(paltypComboBoxesTension)
            End If



            Dim NOfCols As Integer = cols.Count
            .AutoAddRows = True
            .NumberOfCols = NOfCols
            ' A fresh pile is used only as a source of the allowed range and display format for
            ' each numeric field.
            Dim e As New clsPale
            Dim i As Short
            For i = 0 To .NumberOfCols - 1
                .CurrentCol = i
                ' Looking the label up through the field lets the same loop serve either layout.
                Dim j As enumPalar_indata = cols(i)
                .ColLabel = ColLabel(j)
                Select Case cols(i)
                    Case enumPalar_indata.Paltypstd
                        .ToolTip = clsPalData.ToolTip
                    Case enumPalar_indata.Paltypdrag
                        .ToolTip = clsPalData.ToolTip
                    Case enumPalar_indata.Alphagrader
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = e.Alpha.MinTal
                        .ColMaxTal = e.Alpha.MaxTal
                        .ColFormat = e.Alpha.FormatTal
                        .ToolTip = "Vinkel mellan x-axeln och pålens riktning i xy-planet"
                    Case enumPalar_indata.xkrd
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = e.xcrd.MinTal
                        .ColMaxTal = e.xcrd.MaxTal
                        .ColFormat = e.xcrd.FormatTal
                        .ToolTip = "X-koordinat positiv åt höger (i plan)"
                    Case enumPalar_indata.ykrd
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = e.ycrd.MinTal
                        .ColMaxTal = e.ycrd.MaxTal
                        .ColFormat = e.ycrd.FormatTal
                        .ToolTip = "Y-koordinat positiv nedåt (i plan)"
                    Case enumPalar_indata.zkrd
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = e.zcrd.MinTal
                        .ColMaxTal = e.zcrd.MaxTal
                        .ColFormat = e.zcrd.FormatTal
                        .ToolTip = "z-koordinat positiv nedåt"
                    Case enumPalar_indata.Lutning
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = e.Lutning.MinTal
                        .ColMaxTal = e.Lutning.MaxTal
                        .ColFormat = e.Lutning.FormatTal
                        .ToolTip = "Pålens lutning, vid vertikal påle ges 0"
                    Case enumPalar_indata.Langd
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = e.Length.MinTal
                        .ColMaxTal = e.Length.MaxTal
                        .ColFormat = e.Length.FormatTal
                        .ToolTip = "Pålens längd, ange <> 0 då pålens längd avviker från påldata"
                End Select
            Next
            .ColumnHeaderLines = enumColumnHeaderLines.e2linesoftext
            .Adjust(20)
            .SetRowLabels()
            .SetRowHeight(18)
            .SetFrmSize(Me, btnBacka, OKButton, 12)
        End With
    End Sub

    ''' <summary>
    ''' Writing the whole grid back after each edit keeps the pile list in step with the screen, not
    ''' only on OK or Back.
    ''' </summary>
    Private Sub GridEdit_CellEndEdit(sender As Object, e As System.EventArgs) Handles GridEdit.CellEndEdit
        GetDataFromGrid()
    End Sub

    Private Sub dlgPalar_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown

        ' Grid_Init runs again here before the rows are filled, so the column layout follows the
        ' stiffness setting as it is when the dialog is shown.
        Grid_Init()
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)

        SetDataToGridEdit()
        ' Default outcome until the user presses OK or Back.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub OKButton_Click(sender As Object, e As System.EventArgs) Handles OKButton.Click
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(sender As Object, e As System.EventArgs) Handles btnBacka.Click
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
    Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes one row per pile in list order, starting at row 0, and one cell per mapped column.
    ''' Pile-type columns get the description for the stored key, and the other columns get the
    ''' numeric value.
    ''' </summary>
    Private Sub SetDataToGridEdit()
        Dim Row As Integer = 0
        For Each pal As clsPale In clsPalFile.List
            GridEdit.CurrentRow = Row

            For i As Short = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentCol = i

                Select Case cols(i)
                    Case enumPalar_indata.Paltypstd
                        GridEdit.Txt = clsPalDataFile.GetDesc(pal.Key.num)
                    Case enumPalar_indata.Paltypdrag
                        GridEdit.Txt = clsPalDataFile.GetDesc(pal.KeyTension.num)
                    Case enumPalar_indata.Alphagrader
                        GridEdit.Num = pal.Alpha.num
                    Case enumPalar_indata.xkrd
                        GridEdit.Num = pal.xcrd.num
                    Case enumPalar_indata.ykrd
                        GridEdit.Num = pal.ycrd.num
                    Case enumPalar_indata.zkrd
                        GridEdit.Num = pal.zcrd.num
                    Case enumPalar_indata.Lutning
                        GridEdit.Num = pal.Lutning.num
                    Case enumPalar_indata.Langd
                        GridEdit.Num = pal.Length.num
                End Select
            Next
            Row += 1
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the pile list from scratch: the list is emptied, then each grid row from 0 onward,
    ''' until eof reports the end, becomes a new pile whose fields are filled through the same
    ''' column map used for loading. Fields without a column, such as KeyTension in the standard
    ''' layout, keep the defaults of a new clsPale.
    ''' </summary>
    Private Sub GetDataFromGrid()
        Dim Row As Short = 0
        clsPalFile.List.Clear()
        While GridEdit.eof(Row) = False
            Dim Point As New clsPale
            GridEdit.CurrentRow = Row

            For i As Short = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentCol = i

                Select Case cols(i)
                    Case enumPalar_indata.Paltypstd
                        Point.Key.num = clsPalDataFile.GetKey(GridEdit.Txt)
                    Case enumPalar_indata.Paltypdrag
                        Point.KeyTension.num = clsPalDataFile.GetKey(GridEdit.Txt)
                    Case enumPalar_indata.Alphagrader
                        Point.Alpha.num = GridEdit.Num
                    Case enumPalar_indata.xkrd
                        Point.xcrd.num = GridEdit.Num
                    Case enumPalar_indata.ykrd
                        Point.ycrd.num = GridEdit.Num
                    Case enumPalar_indata.zkrd
                        Point.zcrd.num = GridEdit.Num
                    Case enumPalar_indata.Lutning
                        Point.Lutning.num = GridEdit.Num
                    Case enumPalar_indata.Langd
                        Point.Length.num = GridEdit.Num
                End Select
            Next
            Row += 1
            cyraDex.Construction.Palfile.Add(Point)
        End While
        ' Marks the pile group as modified input; this happens on every call, even when no value
        ' changed.
        cyraDex.Construction.IndataModifierad = enumPalGruppData.ePalar
    End Sub
End Class
