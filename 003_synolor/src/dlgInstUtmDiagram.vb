''' <summary>
''' Each time this form is shown, its list is refilled with every clsLines description in index
''' order; OK only hides the form.
''' </summary>
Public Class dlgInstUtmDiagram
    Private Sub dlgInstUtmDiagram_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
    End Sub

    Private Sub dlgInstUtmDiagram_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Clearing first stops repeated showings from adding duplicate entries.
        listVisaLinjer.Items.Clear()

        Dim nr As Short

        ' With a Count of zero the loop adds nothing.
        For nr = 0 To clsLines.Count - 1
            listVisaLinjer.Items.Insert(nr, clsLines.desc(nr))
        Next

    End Sub

    Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs) Handles OKButton.Click
        ' Hiding rather than closing keeps the form for reuse.
        Me.Hide()
    End Sub

End Class
