''' <summary>Picks the load combination (one-based) a diagram shows.</summary>
Public Class dlgVisaLkb
    ''' <summary>
    ''' One-based number of the chosen combination. The caller sets it before showing the dialog and
    ''' reads it afterwards. It stays unchanged on Avbryt, or on OK with nothing selected.
    ''' </summary>
    Public Property LoadComb_base_1 As Integer

    Private Sub dlgVisaLkb_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        lstLkb.Items.Clear()
        For i As Integer = 1 To clsLoadCombFile.list.Count
            lstLkb.Items.Add(clsLoadCombFile.Text_base_1(i))
        Next
        ' Row i-1 holds combination i. A value outside the range, such as 0 or 7 with 5
        ' combinations, leaves no row selected.
        If LoadComb_base_1 >= 1 And LoadComb_base_1 <= lstLkb.Items.Count Then lstLkb.SelectedIndex = LoadComb_base_1 - 1
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        If lstLkb.SelectedIndex >= 0 Then LoadComb_base_1 = lstLkb.SelectedIndex + 1
        Me.Hide()
    End Sub
    Private Sub lstLkb_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstLkb.DoubleClick
        ' A double click picks the clicked row as OK does.
        OKButton_Click(sender, e)
    End Sub
    Private Sub btnAvbryt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAvbryt.Click
        Me.Hide()
    End Sub
End Class
