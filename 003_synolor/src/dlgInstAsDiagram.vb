''' <summary>
''' Settings of the bending-requirement diagram (frmAsDiagram): which curves Graphics draws, and
''' max or mean envelope (CurrentReinforcment.ifBendingAverage).
''' </summary>
Public Class dlgInstAsDiagram

    Private Sub dlgInstAsDiagram_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        OKButton.Text = basCyraDex.cyraDex.frm.OKButtonCaptionStang()
    End Sub

    ''' <summary>
    ''' Fills every check box from Construction.Graphics and the envelope choice from
    ''' ifBendingAverage, so the dialog opens with the settings already stored.
    ''' </summary>
    Private Sub dlgInstAsDiagram_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        With cyraDex.Construction.Graphics
            chkULS_As_Requirement.Checked = .ifULS_As_Requirement.Value
            chkULS_AsCalc_Curves.Checked = .ifULS_AsCalc_Curves.Value
            chkSLS_AsCalc_Curves.Checked = .ifSLS_AsCalc_Curves.Value
            chkULS_As_ActingCurves.Checked = .ifULS_As_ActingCurves.Value
            chkAs_Resisting_Curve.Checked = .isAs_Resisting_Curve.Value
            chkShowAso.Checked = .ifShowAso.Value
        End With
        rbtnMedel.Checked = cyraDex.Construction.CurrentReinforcment.ifBendingAverage.Value
        ' Set as the negation so that exactly one of the two buttons is checked. ifBendingAverage
        ' False therefore shows as the max envelope.
        rbtnMax.Checked = Not rbtnMedel.Checked
    End Sub

    ''' <summary>
    ''' Only OK writes the controls back into the model. Closing the dialog any other way leaves
    ''' Graphics and ifBendingAverage as they were.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Hide()
        Call GetGuiData()
    End Sub

    Private Sub GetGuiData()
        With cyraDex.Construction.Graphics
            .ifULS_As_Requirement.Value = chkULS_As_Requirement.Checked
            .ifULS_AsCalc_Curves.Value = chkULS_AsCalc_Curves.Checked
            .ifSLS_AsCalc_Curves.Value = chkSLS_AsCalc_Curves.Checked
            .ifULS_As_ActingCurves.Value = chkULS_As_ActingCurves.Checked
            .isAs_Resisting_Curve.Value = chkAs_Resisting_Curve.Checked
            .ifShowAso.Value = chkShowAso.Checked
        End With
        ' Only rbtnMedel is read. When rbtnMax is checked, rbtnMedel is False, so that case stores
        ' False (max envelope).
        cyraDex.Construction.CurrentReinforcment.ifBendingAverage.Value = rbtnMedel.Checked
    End Sub
End Class
