''' <summary>
''' The support of one node of the continuous beam (right click on a support): stöd, fast
''' inspänd or fri ände (a free end makes the span beyond the last support a cantilever, konsol).
''' The caller sets node first and reads node.Modifierad afterwards.
''' </summary>
Public Class dlgBrytpunkt
    Public node As clsNode

    Private Sub dlgBrytpunkt_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        lblKnut.Text = "Knut " & (clsNodeFile.List.IndexOf(node) + 1) & ", x = " & node.x.ToString("0.00") & " m"
        cmbUpplag.Items.Clear()
        cmbUpplag.Items.AddRange(clsNode.UpplagTexter)
        cmbUpplag.SelectedIndex = node.UpplagIndex
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        If cmbUpplag.SelectedIndex >= 0 Then node.UpplagIndex = cmbUpplag.SelectedIndex
        Me.Hide()
    End Sub

    Private Sub CancelBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelBtn.Click
        Me.Hide()
    End Sub
End Class
