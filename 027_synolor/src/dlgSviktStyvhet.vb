''' <summary>
''' Dialog that lists the section's SviktStyvhet entries in index order on load, then passes the
''' selected list index to SetStyvhet when OK is clicked before hiding itself.
''' </summary>
Public Class dlgSviktStyvhet

    Private Sub dlgSviktStyvhet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nr As Short

        Me.listSviktStyvhet.Items.Clear()
        For nr = 0 To cyraDex.Construction.Section.SviktStyvhet.Antal - 1
            Me.listSviktStyvhet.Items.Add(cyraDex.Construction.Section.SviktStyvhet.Item(nr))
        Next
        Me.OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' SelectedIndex is -1 when nothing is selected, so closing without a choice leaves the
        ' setting unchanged.
        If Me.listSviktStyvhet.SelectedIndex <> -1 Then
            cyraDex.Construction.Section.SviktStyvhet.SetStyvhet(CShort(Me.listSviktStyvhet.SelectedIndex))
        End If
        Me.Hide()
    End Sub

End Class
