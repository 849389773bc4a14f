''' <summary>The bar loads of the frame: each is added, changed or removed through dlgKraft.</summary>
Public Class dlgKrafter

    Private Sub dlgKrafter_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang
    End Sub

    Private Sub dlgKrafter_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Fyll()
    End Sub

    ''' <summary>"Snölast vänster 2,00 kN/m, stång 1;2" per load.</summary>
    Private Sub Fyll()
        Dim i As Integer = lstKrafter.SelectedIndex
        lstKrafter.Items.Clear()
        For Each force As clsForce In clsForceFile_bas.List
            lstKrafter.Items.Add(force.Text & ", " & force.Riktn.text & ", stång " & String.Join(";", force.StangList.ConvertAll(Function(s) (s + 1).ToString)))
        Next
        If lstKrafter.Items.Count > 0 Then lstKrafter.SelectedIndex = Math.Max(0, Math.Min(i, lstKrafter.Items.Count - 1))
    End Sub

    Private Sub btnNy_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNy.Click
        dlgKraft.Force = New clsForce
        dlgKraft.DeleteButton_Visible = False
        cyraDex.frm.ShowDlgModal(Me, dlgKraft)
        cyraDex.Construction.Load.ForceList.Add(dlgKraft.Force)
        Fyll()
        lstKrafter.SelectedIndex = lstKrafter.Items.Count - 1
    End Sub

    Private Sub btnAndra_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAndra.Click, lstKrafter.DoubleClick
        Dim i As Integer = lstKrafter.SelectedIndex
        If i < 0 Then Exit Sub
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
