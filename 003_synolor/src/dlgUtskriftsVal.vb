' Dialog that loads four force-display flags and a section count from shared construction settings
' into its controls when shown, and writes the edited values back to those settings when OK is
' pressed, before hiding.
Imports System.Windows.Forms
Public Class dlgUtskriftsVal

    Private Sub dlgUtskrftsVal_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        chkULS_MEd.Checked = cyraDex.Construction.Graphics.ifULS_Force_MEd.Value
        chkULS_NEd.Checked = cyraDex.Construction.Graphics.ifULS_Force_NEd.Value
        chkSLS_MEd.Checked = cyraDex.Construction.Graphics.ifSLS_Force_MEd.Value
        chkSLS_NEd.Checked = cyraDex.Construction.Graphics.ifSLS_Force_NEd.Value
        ' The count is read through the num member here, while GetGUIValues stores the edited text
        ' through the txt member.
        edtAntalSnitt.Text = cyraDex.Construction.Reportstd.Antalsnitt.num

        Dim toolTip1 As New ToolTip()
        ' Any language other than Swedish gets the English tooltip.
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            Call toolTip1.SetToolTip(edtAntalSnitt, "Antal sektioner mellan stöd")
        Else
            Call toolTip1.SetToolTip(edtAntalSnitt, "Number of sections between support")
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' Settings are written before hiding, so the caller sees the new values once the dialog
        ' disappears.
        Call GetGUIValues()

        Me.Hide()
    End Sub

    Private Sub GetGUIValues()
        With cyraDex.Construction.Graphics
            .ifULS_Force_MEd.Value = chkULS_MEd.Checked
            .ifULS_Force_NEd.Value = chkULS_NEd.Checked
            .ifSLS_Force_MEd.Value = chkSLS_MEd.Checked
            .ifSLS_Force_NEd.Value = chkSLS_NEd.Checked
        End With

        cyraDex.Construction.Reportstd.Antalsnitt.txt = edtAntalSnitt.Text
    End Sub
End Class
