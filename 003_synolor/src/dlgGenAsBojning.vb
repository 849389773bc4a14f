''' <summary>
''' Generates the bending bars anew: edits the bar modules (area of one bar group, mm²) of the top
''' and bottom edge, and on OK drops the edited bar list so the calculation lays the bars again
''' (clsAsBending.GenAsBending). Generated tells the caller that bars were laid.
''' </summary>
Public Class dlgGenAsBojning
    Public asbojning As clsAsBending
    Public Generated As Boolean

    Private Sub dlgGenAsBojning_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Generated = False
        Skriv()
    End Sub

    Private Sub Skriv()
        edtModulOk.Text = asbojning.AsModulok.txt
        edtModulUk.Text = asbojning.AsModuluk.txt
    End Sub

    Private Sub edtModulOk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtModulOk.Validating
        edtModulOk.Text = asbojning.AsModulok.Validatebase(edtModulOk.Text, e.Cancel)
    End Sub

    Private Sub edtModulUk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtModulUk.Validating
        edtModulUk.Text = asbojning.AsModuluk.Validatebase(edtModulUk.Text, e.Cancel)
    End Sub

    ''' <summary>Proposes the modules from the bars per layer (AntalJarnPerLager).</summary>
    Private Sub btnForeslaa_Click(sender As Object, e As EventArgs) Handles btnForeslaa.Click
        asbojning.GenerateAsModule(cyraDex.Construction.CurrentReinforcment.Lines)
        Skriv()
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        asbojning.BendingList.omEdited.Value = False
        Generated = True
        Me.Hide()
        cyraDex.Construction.CheckModifierad(True)
    End Sub

    Private Sub btnAvbryt_Click(sender As Object, e As EventArgs) Handles btnAvbryt.Click
        Me.Hide()
    End Sub
End Class
