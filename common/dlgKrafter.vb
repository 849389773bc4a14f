''' <summary>
''' The loads of the beam or the bar loads of the frame (Load.ForceList): each is added, changed or
''' removed through dlgKraft; a new load is added when dlgKraft closes with its OK button.
''' </summary>
Public Class dlgKrafter

    Private Sub dlgKrafter_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang
    End Sub

    Private Sub dlgKrafter_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Fyll()
    End Sub

    ''' <summary>
    ''' Per load, on the beam "Egentyngd: Punktkraft 20,00 x=2,00 m", on the frame
    ''' "Snölast vänster 2,00 kN/m, Gravitation, stång 1;2".
    ''' </summary>
    Private Sub Fyll()
        ' The selected row is kept so that the refilled list can select it again, clamped into
        ' range at the end; after removing the last of four rows (index 3), row 2 becomes
        ' selected.
        Dim i As Integer = lstKrafter.SelectedIndex
        Dim bEgna As Boolean = dlgLastnrText.EgnaLastfall()
        Dim fall As List(Of String) = dlgLastnrText.LastNamn()
        lstKrafter.Items.Clear()
        For Each force As clsForce In clsForceFile_bas.List
            If bEgna Then
                ' A load case number beyond the names falls back to the last name: Typ 5 with
                ' three names shows the third. With no names there is no prefix.
                Dim sLast As String = If(fall.Count > 0, fall(Math.Max(0, Math.Min(CInt(force.LoadType.Typ), fall.Count - 1))) & ": ", "")
                Dim sText As String = sLast & force.Typer.text & " " & force.Vanster.txt
                Select Case force.Typ
                    ' A uniform load shows only its value.
                    Case clsForce_bas.enumForceType.Jamtutbredd
                    Case clsForce_bas.enumForceType.Trapets
                        ' The end position is start plus spread: start 2.00 and spread 3.00 give
                        ' "x=2.00-5.00 m".
                        sText &= "/" & force.Hoger.txt & " x=" & force.Start.txt & "-" & (force.Start.num + force.Utbredning.num).ToString("0.00") & " m"
                    Case Else
                        sText &= " x=" & force.Start.txt & " m"
                End Select
                lstKrafter.Items.Add(sText)
            Else
                lstKrafter.Items.Add(force.Text & ", " & force.Riktn.text & ", stång " & clsForceFile.StangText(force))
            End If
        Next
        If lstKrafter.Items.Count > 0 Then lstKrafter.SelectedIndex = Math.Max(0, Math.Min(i, lstKrafter.Items.Count - 1))
    End Sub

    Private Sub btnNy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNy.Click
        ' dlgKraft edits this new force; it joins ForceList only when the dialog closes with its
        ' OK button.
        dlgKraft.Force = New clsForce
        dlgKraft.DeleteButton_Visible = False
        cyraDex.frm.ShowDlgModal(Me, dlgKraft)
        If dlgKraft.SetNewForce Then cyraDex.Construction.Load.ForceList.Add(dlgKraft.Force)
        Fyll()
        ' An added load is appended, so the last row shows it.
        If lstKrafter.Items.Count > 0 Then lstKrafter.SelectedIndex = lstKrafter.Items.Count - 1
    End Sub

    Private Sub btnAndra_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAndra.Click, lstKrafter.DoubleClick
        Dim i As Integer = lstKrafter.SelectedIndex
        If i < 0 Then Exit Sub
        ' Fyll builds the rows in the order of clsForceFile_bas.List, so row i is that list's i-th
        ' force. dlgKraft writes into it directly, so its edits hold without any OK check. Only a
        ' delete is acted on afterwards.
        dlgKraft.Force = clsForceFile_bas.List(i)
        dlgKraft.DeleteButton_Visible = True
        cyraDex.frm.ShowDlgModal(Me, dlgKraft)
        If dlgKraft.Delete Then cyraDex.Construction.Load.ForceList.Delete(i)
        Fyll()
    End Sub

    Private Sub btnTaBort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTaBort.Click
        If lstKrafter.SelectedIndex < 0 Then Exit Sub
        cyraDex.Construction.Load.ForceList.Delete(lstKrafter.SelectedIndex)
        Fyll()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        Me.Hide()
    End Sub
End Class
