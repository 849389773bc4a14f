''' <summary>
''' The grid editor of the input dialogs. The dialogs address it one cell at a time: CurrentRow and
''' CurrentCol pick the cell that Num, Txt and Bool read and write, and the Col... properties set up
''' the current column. Numbers are shown and read with the culture's decimal separator (a comma
''' in sv-SE; a typed "." is taken as well), and an edit of an eEdittal column outside
''' ColMinTal..ColMaxTal is refused as clsFlyttal.Validate refuses it.
''' NumberOfCols adds text columns at the end or removes columns from the end, so a combo column
''' that a dialog adds itself keeps its place (NumberOfCols = 0, Columns.Add(combo), NumberOfCols = 6
''' gives the combo as column 0). Combo columns get their items from the dialog (Items.AddRange)
''' or from ComboBoxItems ("A|B|C").
''' </summary>
Public Class clsGridViewEdit
    Inherits DataGridView

    ''' <summary>
    ''' The settings of one column, kept in the column's Tag.
    ''' </summary>
    Private Class clsKolumn
        Public Typ As enumControlTyp = enumControlTyp.eEditText
        Public MinTal As Single
        Public MaxTal As Single
        Public Format As String = ""
        Public Convert2mm As Boolean
        Public BreddSatt As Boolean
    End Class

    Private m_CurrentRow As Integer
    Private m_CurrentCol As Integer
    Private m_RowHeight As Integer = 22
    Private m_AutoAddRows As Boolean
    Private m_RowLabels As Boolean
    Private m_ColumnHeaderLines As enumColumnHeaderLines = enumColumnHeaderLines.e1lineoftext

#Region "Rows and columns"
    Public Property NumberOfCols() As Integer
        Get
            Return Columns.Count
        End Get
        Set(ByVal value As Integer)
            If value <= 0 Then
                Columns.Clear()
                Exit Property
            End If
            Do While Columns.Count > value
                Columns.RemoveAt(Columns.Count - 1)
            Loop
            Do While Columns.Count < value
                Dim kol As New DataGridViewTextBoxColumn
                kol.SortMode = DataGridViewColumnSortMode.NotSortable
                Columns.Add(kol)
            Loop
        End Set
    End Property

    ''' <summary>
    ''' The rows that hold data; the empty row for new input (AllowUserToAddRows) is not counted.
    ''' </summary>
    Public Property NumberOfRows() As Integer
        Get
            If Rows.Count > 0 AndAlso Rows(Rows.Count - 1).IsNewRow Then Return Rows.Count - 1
            Return Rows.Count
        End Get
        Set(ByVal value As Integer)
            ' A DataGridView takes no rows before it has columns.
            If Columns.Count = 0 Then Exit Property
            Dim antal As Integer = NumberOfRows
            If value > antal Then
                Rows.Add(value - antal)
            Else
                For rad As Integer = antal - 1 To Math.Max(value, 0) Step -1
                    Rows.RemoveAt(rad)
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' With AutoAddRows a CurrentRow past the last row adds rows up to it.
    ''' </summary>
    Public Property AutoAddRows() As Boolean
        Get
            Return m_AutoAddRows
        End Get
        Set(ByVal value As Boolean)
            m_AutoAddRows = value
        End Set
    End Property

    Public Shadows Property CurrentRow() As Integer
        Get
            Return m_CurrentRow
        End Get
        Set(ByVal value As Integer)
            m_CurrentRow = value
            If m_AutoAddRows AndAlso value >= NumberOfRows Then NumberOfRows = value + 1
        End Set
    End Property

    Public Property CurrentCol() As Integer
        Get
            Return m_CurrentCol
        End Get
        Set(ByVal value As Integer)
            m_CurrentCol = value
        End Set
    End Property

    ''' <summary>
    ''' Makes row the current row and tells whether the data ended before it: True past the last
    ''' row and for a row whose cells are all empty, so reading stops at the first empty row.
    ''' </summary>
    Public Function eof(ByVal row As Integer) As Boolean
        m_CurrentRow = row
        If row < 0 OrElse row >= NumberOfRows Then Return True
        For Each cell As DataGridViewCell In Rows(row).Cells
            If Trim(Convert.ToString(cell.Value)) <> "" Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Empties every cell; the rows and columns stay.
    ''' </summary>
    Public Sub Clear()
        For rad As Integer = 0 To NumberOfRows - 1
            For Each cell As DataGridViewCell In Rows(rad).Cells
                cell.Value = Nothing
            Next
        Next
    End Sub
#End Region

#Region "Current cell"
    Public Property Num() As Single
        Get
            Dim cell As DataGridViewCell = AktuellCell()
            If cell Is Nothing Then Return 0
            ' A value set through Num keeps its full precision while the cell still shows it.
            If TypeOf cell.Tag Is Single AndAlso Convert.ToString(cell.Value) = CSng(cell.Tag).ToString(Kolumn(m_CurrentCol).Format) Then
                Return If(Kolumn(m_CurrentCol).Convert2mm, CSng(cell.Tag) / 1000, CSng(cell.Tag))
            End If
            Dim tal As Single = TextTillTal(Convert.ToString(cell.Value))
            If Kolumn(m_CurrentCol).Convert2mm Then tal = tal / 1000
            Return tal
        End Get
        Set(ByVal value As Single)
            Dim cell As DataGridViewCell = AktuellCell()
            If cell Is Nothing Then Exit Property
            Dim k As clsKolumn = Kolumn(m_CurrentCol)
            If k.Convert2mm Then value = value * 1000
            cell.Value = value.ToString(k.Format)
            cell.Tag = value
        End Set
    End Property

    Public Property Txt() As String
        Get
            Dim cell As DataGridViewCell = AktuellCell()
            If cell Is Nothing Then Return ""
            Return Convert.ToString(cell.Value)
        End Get
        Set(ByVal value As String)
            Dim cell As DataGridViewCell = AktuellCell()
            If cell Is Nothing Then Exit Property
            ' An empty combo cell holds Nothing: "" is none of its items.
            If value = "" AndAlso TypeOf cell Is DataGridViewComboBoxCell Then
                cell.Value = Nothing
            Else
                cell.Value = value
            End If
        End Set
    End Property

    Public Property Bool() As Boolean
        Get
            Dim cell As DataGridViewCell = AktuellCell()
            Return cell IsNot Nothing AndAlso TypeOf cell.Value Is Boolean AndAlso CBool(cell.Value)
        End Get
        Set(ByVal value As Boolean)
            Dim cell As DataGridViewCell = AktuellCell()
            If cell IsNot Nothing Then cell.Value = value
        End Set
    End Property

    ''' <summary>
    ''' The header text of the current row.
    ''' </summary>
    Public Property RowLabel() As String
        Get
            If m_CurrentRow < 0 OrElse m_CurrentRow >= Rows.Count Then Return Nothing
            Return Convert.ToString(Rows(m_CurrentRow).HeaderCell.Value)
        End Get
        Set(ByVal value As String)
            If m_CurrentRow >= 0 AndAlso m_CurrentRow < Rows.Count Then Rows(m_CurrentRow).HeaderCell.Value = value
        End Set
    End Property
#End Region

#Region "Current column"
    Public Property ColLabel() As String
        Get
            If Kolumn(m_CurrentCol) Is Nothing Then Return Nothing
            Return Columns(m_CurrentCol).HeaderText
        End Get
        Set(ByVal value As String)
            If Kolumn(m_CurrentCol) IsNot Nothing Then Columns(m_CurrentCol).HeaderText = value
        End Set
    End Property

    ''' <summary>
    ''' eText and eTal columns are read-only; numbers are right-aligned unless ColAlign says
    ''' otherwise.
    ''' </summary>
    Public Property ControlTyp() As enumControlTyp
        Get
            If Kolumn(m_CurrentCol) Is Nothing Then Return enumControlTyp.eEditText
            Return Kolumn(m_CurrentCol).Typ
        End Get
        Set(ByVal value As enumControlTyp)
            Dim k As clsKolumn = Kolumn(m_CurrentCol)
            If k Is Nothing Then Exit Property
            k.Typ = value
            Dim kol As DataGridViewColumn = Columns(m_CurrentCol)
            kol.ReadOnly = (value = enumControlTyp.eText OrElse value = enumControlTyp.eTal)
            If (value = enumControlTyp.eEdittal OrElse value = enumControlTyp.eTal) AndAlso
               kol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.NotSet Then
                kol.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            End If
        End Set
    End Property

    Public Property ColAlign() As DataGridViewContentAlignment
        Get
            If Kolumn(m_CurrentCol) Is Nothing Then Return DataGridViewContentAlignment.NotSet
            Return Columns(m_CurrentCol).DefaultCellStyle.Alignment
        End Get
        Set(ByVal value As DataGridViewContentAlignment)
            If Kolumn(m_CurrentCol) IsNot Nothing Then Columns(m_CurrentCol).DefaultCellStyle.Alignment = value
        End Set
    End Property

    Public Property ColMinTal() As Single
        Get
            If Kolumn(m_CurrentCol) Is Nothing Then Return 0
            Return Kolumn(m_CurrentCol).MinTal
        End Get
        Set(ByVal value As Single)
            If Kolumn(m_CurrentCol) IsNot Nothing Then Kolumn(m_CurrentCol).MinTal = value
        End Set
    End Property

    Public Property ColMaxTal() As Single
        Get
            If Kolumn(m_CurrentCol) Is Nothing Then Return 0
            Return Kolumn(m_CurrentCol).MaxTal
        End Get
        Set(ByVal value As Single)
            If Kolumn(m_CurrentCol) IsNot Nothing Then Kolumn(m_CurrentCol).MaxTal = value
        End Set
    End Property

    ''' <summary>
    ''' The number format of the column, e.g. "####0.0".
    ''' </summary>
    Public Property ColFormat() As String
        Get
            If Kolumn(m_CurrentCol) Is Nothing Then Return ""
            Return Kolumn(m_CurrentCol).Format
        End Get
        Set(ByVal value As String)
            If Kolumn(m_CurrentCol) IsNot Nothing Then Kolumn(m_CurrentCol).Format = value
        End Set
    End Property

    ''' <summary>
    ''' The column shows millimetres of a value kept in metres: Num is in metres, the cell and the
    ''' limits' check in mm (ColMinTal and ColMaxTal stay in metres).
    ''' </summary>
    Public Property ColConvert2mm() As Boolean
        Get
            If Kolumn(m_CurrentCol) Is Nothing Then Return False
            Return Kolumn(m_CurrentCol).Convert2mm
        End Get
        Set(ByVal value As Boolean)
            If Kolumn(m_CurrentCol) IsNot Nothing Then Kolumn(m_CurrentCol).Convert2mm = value
        End Set
    End Property

    ''' <summary>
    ''' A width given here is kept by Adjust.
    ''' </summary>
    Public Property ColWidth() As Integer
        Get
            If Kolumn(m_CurrentCol) Is Nothing Then Return 0
            Return Columns(m_CurrentCol).Width
        End Get
        Set(ByVal value As Integer)
            If Kolumn(m_CurrentCol) Is Nothing Then Exit Property
            Columns(m_CurrentCol).Width = value
            Kolumn(m_CurrentCol).BreddSatt = True
        End Set
    End Property

    ''' <summary>
    ''' The items of a combo column, separated by "|".
    ''' </summary>
    Public WriteOnly Property ComboBoxItems() As String
        Set(ByVal value As String)
            If Kolumn(m_CurrentCol) Is Nothing OrElse Not TypeOf Columns(m_CurrentCol) Is DataGridViewComboBoxColumn Then Exit Property
            Dim kol As DataGridViewComboBoxColumn = CType(Columns(m_CurrentCol), DataGridViewComboBoxColumn)
            kol.Items.Clear()
            If value <> "" Then kol.Items.AddRange(Split(value, "|"))
        End Set
    End Property

    ''' <summary>
    ''' The tooltip of the current column's header.
    ''' </summary>
    Public Property ToolTip() As String
        Get
            If Kolumn(m_CurrentCol) Is Nothing Then Return ""
            Return Columns(m_CurrentCol).ToolTipText
        End Get
        Set(ByVal value As String)
            If Kolumn(m_CurrentCol) IsNot Nothing Then Columns(m_CurrentCol).ToolTipText = value
        End Set
    End Property
#End Region

#Region "Headers and size"
    Public Property CornerLabel() As String
        Get
            Return Convert.ToString(TopLeftHeaderCell.Value)
        End Get
        Set(ByVal value As String)
            TopLeftHeaderCell.Value = value
        End Set
    End Property

    Public Property CornerToolTip() As String
        Get
            Return TopLeftHeaderCell.ToolTipText
        End Get
        Set(ByVal value As String)
            TopLeftHeaderCell.ToolTipText = value
        End Set
    End Property

    Public Property RowLabelWidth() As Integer
        Get
            Return RowHeadersWidth
        End Get
        Set(ByVal value As Integer)
            RowHeadersWidth = value
        End Set
    End Property

    ''' <summary>
    ''' The height of every row, also of rows added later.
    ''' </summary>
    Public Property RowHeight() As Integer
        Get
            Return m_RowHeight
        End Get
        Set(ByVal value As Integer)
            m_RowHeight = value
            RowTemplate.Height = value
            For Each rad As DataGridViewRow In Rows
                rad.Height = value
            Next
        End Set
    End Property

    Public Sub SetRowHeight(ByVal height As Integer)
        RowHeight = height
    End Sub

    ''' <summary>
    ''' Numbers the rows 1, 2, 3, ... in their headers, also the rows added afterwards.
    ''' </summary>
    Public Sub SetRowLabels()
        m_RowLabels = True
        For rad As Integer = 0 To NumberOfRows - 1
            Rows(rad).HeaderCell.Value = CStr(rad + 1)
        Next
    End Sub

    Protected Overrides Sub OnRowsAdded(ByVal e As DataGridViewRowsAddedEventArgs)
        MyBase.OnRowsAdded(e)
        If m_RowLabels Then SetRowLabels()
    End Sub

    ''' <summary>
    ''' Makes the column headers the height of one, two or three lines of text; a header text
    ''' breaks at its line breaks and spaces.
    ''' </summary>
    Public Property ColumnHeaderLines() As enumColumnHeaderLines
        Get
            Return m_ColumnHeaderLines
        End Get
        Set(ByVal value As enumColumnHeaderLines)
            m_ColumnHeaderLines = value
            ColumnHeadersHeight = (CInt(value) + 1) * Font.Height + 10
        End Set
    End Property

    ''' <summary>
    ''' Gives every column whose width was not set by ColWidth the width of its header, its combo
    ''' items or its numbers within ColMinTal..ColMaxTal, at least minBredd, and makes the grid as
    ''' wide as its columns.
    ''' </summary>
    Public Sub Adjust(ByVal minBredd As Integer)
        Dim bredd As Integer = RowHeadersWidth + SystemInformation.VerticalScrollBarWidth + 3
        For Each kol As DataGridViewColumn In Columns
            If Not Kolumn(kol.Index).BreddSatt Then kol.Width = Math.Max(InnehallBredd(kol), minBredd)
            If kol.Width < minBredd Then kol.Width = minBredd
            bredd += kol.Width
        Next
        Width = bredd
    End Sub

    ''' <summary>
    ''' Sizes the grid to show antalRader rows (fewer when it has fewer and adds none itself), puts
    ''' back and ok under its right edge and fits the form around them.
    ''' </summary>
    Public Sub SetFrmSize(ByVal frm As Form, ByVal back As Control, ByVal ok As Control, ByVal antalRader As Integer)
        Dim rader As Integer = antalRader
        If Not m_AutoAddRows Then rader = Math.Max(Math.Min(antalRader, Rows.Count), 1)
        Dim bredd As Integer = RowHeadersWidth + 3
        For Each kol As DataGridViewColumn In Columns
            bredd += kol.Width
        Next
        If m_AutoAddRows OrElse Rows.Count > rader Then bredd += SystemInformation.VerticalScrollBarWidth
        Width = bredd
        Height = ColumnHeadersHeight + rader * m_RowHeight + 3
        Dim hoger As Integer = Math.Max(Right, Left + back.Width + 6 + ok.Width)
        ok.Top = Bottom + caeFrmSize.marg
        ok.Left = hoger - ok.Width
        back.Top = ok.Top
        back.Left = ok.Left - 6 - back.Width
        frm.ClientSize = New Size(hoger + caeFrmSize.marg, ok.Bottom + caeFrmSize.marg)
    End Sub
#End Region

#Region "Editing"
    ''' <summary>
    ''' An edited number outside ColMinTal..ColMaxTal (or no number) keeps the cell in edit mode,
    ''' with clsFlyttal's "Indata fel" message when clsfrm.bWindowsform. An emptied cell is allowed.
    ''' </summary>
    Protected Overrides Sub OnCellValidating(ByVal e As DataGridViewCellValidatingEventArgs)
        Dim k As clsKolumn = Kolumn(e.ColumnIndex)
        Dim text As String = Convert.ToString(e.FormattedValue)
        If k IsNot Nothing AndAlso k.Typ = enumControlTyp.eEdittal AndAlso IsCurrentCellInEditMode AndAlso Trim(text) <> "" Then
            Dim tal As New clsFlyttal(k.MinTal, k.MaxTal, k.Format)
            Dim cancel As Boolean
            If k.Convert2mm Then tal.Validatemm(text, cancel) Else tal.Validate(text, cancel)
            e.Cancel = cancel
        End If
        MyBase.OnCellValidating(e)
    End Sub

    ''' <summary>
    ''' A number typed into an eEdittal column is shown in the column's format before the dialog
    ''' hears of the edit, e.g. "2.5" as "2,5".
    ''' </summary>
    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        Dim k As clsKolumn = Kolumn(e.ColumnIndex)
        If k IsNot Nothing AndAlso k.Typ = enumControlTyp.eEdittal AndAlso e.RowIndex >= 0 AndAlso e.RowIndex < NumberOfRows Then
            Dim cell As DataGridViewCell = Rows(e.RowIndex).Cells(e.ColumnIndex)
            Dim text As String = Convert.ToString(cell.Value)
            If Trim(text) <> "" Then cell.Value = TextTillTal(text).ToString(k.Format)
        End If
        MyBase.OnCellEndEdit(e)
    End Sub
#End Region

#Region "Private"
    Private Function Kolumn(ByVal col As Integer) As clsKolumn
        If col < 0 OrElse col >= Columns.Count Then Return Nothing
        If Not TypeOf Columns(col).Tag Is clsKolumn Then Columns(col).Tag = New clsKolumn
        Return CType(Columns(col).Tag, clsKolumn)
    End Function

    Private Function AktuellCell() As DataGridViewCell
        If Kolumn(m_CurrentCol) Is Nothing OrElse m_CurrentRow < 0 OrElse m_CurrentRow >= NumberOfRows Then Return Nothing
        Return Rows(m_CurrentRow).Cells(m_CurrentCol)
    End Function

    ''' <summary>
    ''' Reads a number written with either "." or ","; empty or other text reads as 0.
    ''' </summary>
    Private Shared Function TextTillTal(ByVal text As String) As Single
        If Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator = "," Then
            text = Replace(text, ".", ",")
        Else
            text = Replace(text, ",", ".")
        End If
        If IsNumeric(text) Then Return CSng(text)
        Return 0
    End Function

    Private Function InnehallBredd(ByVal kol As DataGridViewColumn) As Integer
        Dim bredd As Integer = 0
        Dim font As Font = If(ColumnHeadersDefaultCellStyle.Font, Me.Font)
        For Each rad As String In Split(Replace(Replace(kol.HeaderText, vbCrLf, vbCr), vbLf, vbCr), vbCr)
            bredd = Math.Max(bredd, TextRenderer.MeasureText(rad, font).Width)
        Next
        Dim k As clsKolumn = Kolumn(kol.Index)
        If TypeOf kol Is DataGridViewComboBoxColumn Then
            For Each item As Object In CType(kol, DataGridViewComboBoxColumn).Items
                bredd = Math.Max(bredd, TextRenderer.MeasureText(Convert.ToString(item), Me.Font).Width + SystemInformation.VerticalScrollBarWidth)
            Next
        ElseIf k.Typ = enumControlTyp.eEdittal Then
            Dim skala As Single = If(k.Convert2mm, 1000, 1)
            For Each tal As Single In New Single() {k.MinTal * skala, k.MaxTal * skala}
                bredd = Math.Max(bredd, TextRenderer.MeasureText(tal.ToString(k.Format), Me.Font).Width)
            Next
        End If
        Return bredd + 10
    End Function
#End Region

End Class
