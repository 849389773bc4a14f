' Dialog for editing the construction's list of section forces in a four-column grid with the
' columns NEd, MyEd, MzEd and VEd. On load it sets up the grid's columns and copies each stored
' section force into one row. Every finished cell edit, OK and Back rebuild the whole list from
' the grid. Status records how the dialog was left: eBreak once shown, eNext on OK, ePrevious on
' Back.
Option Strict Off
Option Explicit On

Public Class dlgSnittkrafter

    Private Sub dlgSnittkrafter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        'Lasta bildens information
        Dim HeaderLabels() As String = {"NEd" & Chr(13) & "[kN]", "MyEd" & Chr(13) & "[kNm]", "MzEd" & Chr(13) & "[kNm]", "VEd " & Chr(13) & "[kN]"}
        Dim i As Short
        With GridEdit
            .CornerLabel = "Snitt"
            .NumberOfCols = 4
            .NumberOfRows = 20
            For i = 0 To .NumberOfCols - 1
                .CurrentCol = i
                .ColLabel = HeaderLabels(i)
                .ColAlign = DataGridViewContentAlignment.BottomRight
                .ControlTyp = enumControlTyp.eEdittal
                ' Each column accepts values from -9999999 to 9999999, shown with one decimal.
                .ColMinTal = -0.9999999E+07
                .ColMaxTal = 0.9999999E+07
                .ColFormat = "###0.0"
            Next i
            .ColumnHeaderLines = enumColumnHeaderLines.e2linesoftext
            .SetRowLabels()
            .SetRowHeight(18)
            .Adjust(20)
            .SetFrmSize(Me, btnBacka, OKButton, 12)
        End With
        Call basCyraDex.cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Call SetDataToGridEdit()
    End Sub

    Private Sub GridEdit_CellEndEdit(sender As Object, e As EventArgs) Handles GridEdit.CellEndEdit
        GetDataFromGrid()
    End Sub

    Private Sub dlgGrundata_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Only OK and Back change Status after this, so closing the dialog any other way leaves it
        ' at eBreak.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' The grid is read before hiding, so the caller finds the updated list once Status is
        ' eNext.
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Private m_Status As enumDialogStatus
    Public Property Status As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    Private Sub SetDataToGridEdit()
        'Overför data till gridedit.
        Dim i As Integer = 0
        With basCyraDex.cyraDex.Construction.SectionForce
            For Each SectionForce As clsSectionForce In .items
                ' The row index follows the order of items in the list, starting at row 0.
                GridEdit.CurrentRow = i
                Dim col As Short
                For col = 0 To GridEdit.NumberOfCols - 1
                    GridEdit.CurrentCol = col
                    Select Case col
                        Case 0 : GridEdit.Num = SectionForce.NEd.num
                        Case 1 : GridEdit.Num = SectionForce.MyEd.num
                        Case 2 : GridEdit.Num = SectionForce.MzEd.num
                        Case 3 : GridEdit.Num = SectionForce.VEd.num
                    End Select
                Next col
                i += 1
            Next
        End With
    End Sub

    Private Sub GetDataFromGrid()
        Dim i As Short = 0
        ' The list is emptied and refilled on every call, so the grid rows replace whatever was
        ' stored before.
        basCyraDex.cyraDex.Construction.SectionForce.items.Clear()

        ' Rows are read from 0 upward until GridEdit.eof reports row i as the end, and each row
        ' becomes a new item.
        Do While Not GridEdit.eof(i)
            Dim obj As New clsSectionForce

            Dim col As Short
            For col = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentCol = col
                Select Case col
                    Case 0 : obj.NEd.num = GridEdit.Num
                    Case 1 : obj.MyEd.num = GridEdit.Num
                    Case 2 : obj.MzEd.num = GridEdit.Num
                    Case 3 : obj.VEd.num = GridEdit.Num
                End Select
            Next col
            basCyraDex.cyraDex.Construction.SectionForce.items.Add(obj)
            i += 1S
        Loop

    End Sub

End Class
