''' <summary>
''' Collects an output path and a depth for a CSV export, loading both from user settings when shown
''' and keeping them current through the Validating handlers. OK and Open both save the settings
''' first, then pass the path and zmax.num to Construction.Export2csv; Open also hands the written
''' file to Process.Start. Each button hides the form instead of closing it, so the instance and its
''' fields remain for the next showing.
''' </summary>
Public Class dlgExport

    Private ExportFilePath As String
    Private zmax As New clsFlyttal(0, 9999.9, "0")

    Private ToolTipText As New ToolTip

    Private Sub dlgPalData_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ExportFilePath = My.Settings.ExportFilePath
        edtFilePath.Text = ExportFilePath

        ' Settings hold zmax as Decimal (see SaveSettings), so each load and save converts between
        ' Decimal and Single.
        zmax.num = CSng(My.Settings.zmax)
        edtzmax.Text = zmax.txt

        ToolTipText.SetToolTip(edtzmax, "Djup för redovisning av snittkrafter och deformationer")
        ToolTipText.SetToolTip(OKButton, "Skapar utdata i angiven sökväg")
        ToolTipText.SetToolTip(btnOpen, "Skapar utdata och öppnar filen med Excel")

    End Sub

    Private Sub edtzmax_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtzmax.Validating
        ' Validate returns the text to show and receives e.Cancel, so rejected input can keep
        ' focus in the box.
        edtzmax.Text = zmax.Validate(edtzmax.Text, e.Cancel)
    End Sub

    Private Sub edtFilePath_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtFilePath.Validating
        ExportFilePath = edtFilePath.Text
        e.Cancel = False
    End Sub
    Private Sub buttonBrowseInputFiles_Click(sender As Object, e As EventArgs) Handles buttonBrowseInputFiles.Click

        ' Only the file name seeds the save dialog; if the dialog is cancelled the path stays
        ' unchanged.
        Dim newFilePath As String = cyraDex.GetFilenameFromPath(ExportFilePath)
        If cyraDex.GetFileNameForSave("Filnamn", newFilePath, ".csv", "Alla filer (*.csv)|*.csv") Then
            ExportFilePath = newFilePath
            edtFilePath.Text = ExportFilePath
        End If

    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click

        ' Saving first keeps the chosen path and depth in settings even if the export then fails.
        SaveSettings()

        Call cyraDex.Construction.Export2csv(ExportFilePath, zmax.num)

        Me.Hide()

    End Sub

    Private Sub SaveSettings()
        My.Settings.zmax = CDec(zmax.num)
        My.Settings.ExportFilePath = ExportFilePath
        My.Settings.Save()
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click

        Me.Hide()

    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        SaveSettings()

        Call cyraDex.Construction.Export2csv(ExportFilePath, zmax.num)

        System.Diagnostics.Process.Start(ExportFilePath)

        Me.Hide()

    End Sub
End Class
