''' <summary>
''' The span lengths (m) of the continuous beam, one row per span from the left (right click on
''' the beam). A row added after the last gives a new span on a support; emptying the last rows
''' removes their spans. OK hands the lengths to Construction.NodeList.
''' </summary>
Public Class dlgFaltLengder
    Private Sub dlgFaltLengder_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        With GridEdit
            .CornerLabel = "Fack"
            .NumberOfCols = 1
            .CurrentCol = 0
            .ColLabel = "Längd" & Chr(13) & "[m]"
            .ColAlign = DataGridViewContentAlignment.BottomRight
            .ControlTyp = enumControlTyp.eEdittal
            .ColMinTal = 0.1
            .ColMaxTal = 99.9
            .ColFormat = "#0.00"
            .ColumnHeaderLines = enumColumnHeaderLines.e2linesoftext
            .AllowUserToAddRows = True
        End With
    End Sub

    Private Sub dlgFaltLengder_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Dim lengder As List(Of Single) = cyraDex.Construction.NodeList.FaltLengder
        GridEdit.NumberOfRows = 0
        GridEdit.NumberOfRows = lengder.Count
        For i As Integer = 0 To lengder.Count - 1
            GridEdit.CurrentRow = i
            GridEdit.Num = lengder(i)
        Next
        GridEdit.SetRowLabels()
    End Sub

    ''' <summary>The lengths of the rows down to the first empty one; at least one span remains.</summary>
    Private Sub GetDataFromGrid()
        Dim lengder As New List(Of Single)
        GridEdit.CurrentCol = 0
        Do While Not GridEdit.eof(lengder.Count)
            If GridEdit.Num <= 0 Then Exit Do
            lengder.Add(GridEdit.Num)
        Loop
        If lengder.Count > 0 Then cyraDex.Construction.NodeList.SetFaltLengder(lengder)
    End Sub

    Private Sub GridEdit_RowsAdded(ByVal sender As Object, ByVal e As DataGridViewRowsAddedEventArgs) Handles GridEdit.RowsAdded
        GridEdit.SetRowLabels()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        GridEdit.EndEdit()
        GetDataFromGrid()
        Me.Hide()
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBacka.Click
        GridEdit.EndEdit()
        GetDataFromGrid()
        Me.Hide()
    End Sub
End Class
