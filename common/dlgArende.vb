''' <summary>
''' Hjälp > Ärende: a support case. The user describes the case; Skicka sends it, with the
''' program, its version, the customer and the input file, to the web service.
''' </summary>
Public Class dlgArende

    Private Sub dlgArende_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        edtProgram.Text = Application.ProductName & " " & cyraDex.Info.Version
        edtKund.Text = cyraDex.Info.KundNr & " " & cyraDex.Info.Foretag
        edtFil.Text = cyraDex.Info.FilePath
        edtArende.Focus()
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Process.Start(clsInformation.WebServicePath & "arende.php" &
                      "?app=" & Uri.EscapeDataString(My.Application.Info.AssemblyName) &
                      "&version=" & Uri.EscapeDataString(cyraDex.Info.Version) &
                      "&user=" & Uri.EscapeDataString(cyraDex.Info.KundNr) &
                      "&file=" & Uri.EscapeDataString(cyraDex.Info.FilePath) &
                      "&text=" & Uri.EscapeDataString(edtArende.Text))
        Me.Hide()
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Hide()
    End Sub
End Class
