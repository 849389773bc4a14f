''' <summary>
''' Edits the list of Stång members in a grid dialog, where each row holds a Randv choice, two Knut
''' numbers and a Stångtyp choice. Grid_Init builds the columns and their combo options from the
''' first stored member's Insp list and from clsStangTyp. SetDataToGridEdit fills the rows from
''' cyraDex.Construction.StangFile. GetDataFromGrid rebuilds that file from the rows after every
''' cell edit and whenever either button is pressed. The form hides rather than closes, and the
''' caller reads Status to learn whether OK, Backa or neither was used.
''' </summary>
Public Class dlgStangData
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set to eBreak when the form is shown, then overwritten by OK (eNext) or Backa (ePrevious),
    ''' so eBreak remains only if the dialog is left some other way.
    ''' </summary>
    Dim m_Status As enumDialogStatus

    Dim comboBoxes As DataGridViewComboBoxColumn

    Private Sub dlgStangData_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Grid_Init()

    End Sub


    ''' <summary>
    ''' Runs on both Load and Shown and sets up four columns: two combo columns (0 Randv, 3
    ''' Stångtyp) and two numeric Knut columns (1, 2).
    ''' </summary>
    Private Sub Grid_Init()

        With GridEdit


            Dim numCol As Short
            Dim sHeadText(3) As String
            sHeadText(0) = "Randv"
            sHeadText(1) = "Knut j"
            sHeadText(2) = "Knut k"
            sHeadText(3) = "Stångtyp"

            .NumberOfCols = 0
            comboBoxes = New DataGridViewComboBoxColumn
            comboBoxes.HeaderText = "Randv"
            comboBoxes.Name = "randv"
            ' The Randv options come from member 0's Insp list; a fresh clsStang is used when
            ' there is no member 0, so the options are whatever a new object carries.
            Dim stang As clsStang = cyraDex.Construction.StangFile.GetStang(0)
            If stang Is Nothing Then
                stang = New clsStang
            End If
            Dim saRandvTxt(stang.Insp.Antal - 1) As String
            Dim sRandvTxt As String = Nothing
            ' Builds the same options twice: as an array for the DataGridViewComboBoxColumn and as
            ' a pipe-joined string for GridEdit.ComboBoxItems, e.g. items "A", "B", "C" give
            ' "A|B|C".
            For ind As Integer = 0 To stang.Insp.Antal - 1
                saRandvTxt(ind) = stang.Insp.Item(ind)
                If sRandvTxt = Nothing Then
                    sRandvTxt = stang.Insp.Item(ind)
                Else
                    sRandvTxt = sRandvTxt & "|" & stang.Insp.Item(ind)
                End If
            Next
            comboBoxes.Items.AddRange(saRandvTxt)
            .Columns.Add(comboBoxes)
            .NumberOfCols = 3
            comboBoxes = Nothing
            comboBoxes = New DataGridViewComboBoxColumn
            comboBoxes.HeaderText = "Stångtyp"
            comboBoxes.Name = "Stångtyp"


            Dim saStangTypTxt(clsStangTyp.Instance.Count - 1) As String
            Dim sStangTyptext As String = Nothing
            Dim ind2 As Integer = 0
            ' ind2 tracks the array slot while GetLista is enumerated, and the array was sized
            ' from Instance.Count.
            For Each Stang2 As clsStangTyp.clsStructStangTyp In clsStangTyp.Instance.GetLista()

                saStangTypTxt(ind2) = Stang2.Text
                If sStangTyptext = Nothing Then
                    sStangTyptext = Stang2.Text
                Else
                    sStangTyptext = sStangTyptext & "|" & Stang2.Text
                End If
                ind2 = ind2 + 1
            Next
            comboBoxes.Items.AddRange(saStangTypTxt)

            .Columns.Add(comboBoxes)

            .NumberOfRows = 151
            .CornerLabel = "Stång"
            .NumberOfCols = 4
            ' The header texts and column types are set per index, so sHeadText must keep the
            ' column order Randv, Knut j, Knut k, Stångtyp.
            For numCol = 0 To .NumberOfCols - 1
                .CurrentCol = numCol
                .ColLabel = sHeadText(numCol)
                Select Case numCol
                    Case 0
                        .ControlTyp = enumControlTyp.eEditCombo
                        .ColWidth = 80
                        .ComboBoxItems = sRandvTxt
                    Case 3
                        .ControlTyp = enumControlTyp.eEditCombo
                        .ColWidth = 100
                        .ComboBoxItems = sStangTyptext

                    Case Else
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = 1
                        ' The Knut columns accept 1 up to the number of entries in
                        ' clsKnutFile.List, e.g. 12 entries allow 1 to 12.
                        .ColMaxTal = clsKnutFile.List.Count
                        .ColFormat = "##0"
                        .ColWidth = 50
                End Select
            Next
            .Adjust(20)
            .SetRowLabels()
            .SetRowHeight(18)
            .SetFrmSize(Me, btnBacka, OKButton, 12)

        End With


    End Sub

    ''' <summary>
    ''' Every finished cell edit writes the whole grid back, so the stored member list follows the
    ''' grid continuously and not only on OK.
    ''' </summary>
    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As EventArgs) Handles GridEdit.CellEndEdit
        GetDataFromGrid()
    End Sub

    Private Sub dlgStangData_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' The grid is built before it is filled, and the status is set last, as the default for a
        ' dialog left without either button.
        Grid_Init()
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        SetDataToGridEdit()
        m_Status = enumDialogStatus.eBreak
    End Sub


    ''' <summary>
    ''' The grid is read before Hide so the data is stored before the caller, which sees the form
    ''' hidden, inspects Status.
    ''' </summary>
    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(sender As Object, e As EventArgs) Handles btnBacka.Click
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

    ''' <summary>
    ''' Writes one row per stored member; column 3 turns the stored type key back into its display
    ''' text, the reverse of GetStangTypeKey in GetDataFromGrid.
    ''' </summary>
    Private Sub SetDataToGridEdit()
        Dim StangNum As Short
        Dim ColNum As Short

        For StangNum = 0 To cyraDex.Construction.StangFile.Antal - 1
            Dim stang As clsStang = cyraDex.Construction.StangFile.GetStang(StangNum)
            For ColNum = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentRow = StangNum
                GridEdit.CurrentCol = ColNum
                Select Case ColNum
                    Case 0  'Randv
                        GridEdit.Txt = stang.Insp.text
                    Case 1  'Knut j
                        GridEdit.Txt = stang.KnutJ.num
                    Case 2  'Knut k
                        GridEdit.Txt = stang.KnutK.num
                    Case 3  'Stångtyp
                        GridEdit.Txt = clsStangTyp.Instance.GetStangText(stang.eStangTypKey)
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the data from scratch: all types are marked inactive and the list is cleared, then
    ''' each row becomes a new member and its type is marked active, so afterwards only types used
    ''' in the grid are active.
    ''' </summary>
    Private Sub GetDataFromGrid()
        Dim StangNum As Short
        Dim ColNum As Short

        clsStangTyp.Instance.SetInAktivAll()
        clsStangFile.Lista.Clear()
        ' StangNum starts at 0, the default for a Short, and rows are read until GridEdit.eof
        ' reports the end for that index.
        While Not GridEdit.eof(StangNum)
            Dim ePrevStangTypKey As enumStangTypLista
            Dim stang As New clsStang
            For ColNum = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentCol = ColNum
                Select Case ColNum
                    Case 0  'Randv
                        stang.Insp.text() = GridEdit.Txt
                    Case 1  'Knut j
                        stang.KnutJ.num = GridEdit.Num
                    Case 2  'Knut k
                        stang.KnutK.num = GridEdit.Num
                    Case 3  'Stångtyp
                        stang.eStangTypKey = clsStangTyp.Instance.GetStangTypeKey(GridEdit.Txt)
                        ePrevStangTypKey = stang.eStangTypKey
                End Select
            Next
            cyraDex.Construction.StangFile.Add(stang)
            clsStangTyp.Instance.SetAktiv(stang.eStangTypKey)
            StangNum = StangNum + 1
        End While

    End Sub

End Class
