''' <summary>
''' Indata > Grunddata (the guide's first step): whether the continuous beam carries a roof
''' (takbalk) or a floor (bjälklag), Load.BeamLoadTypes; the loads, their dialog and combinations
''' follow it. Nästa and Föregående set Status for the guide.
''' </summary>
Public Class dlgGrunddata
    Private m_Status As enumDialogStatus

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    Private Sub dlgGrunddata_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        rbBjalklag.Checked = cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam
        rbTakbalk.Checked = Not rbBjalklag.Checked
        ' Stays eBreak unless a button sets it, so closing the window reads as a break.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub rbTakbalk_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbTakbalk.CheckedChanged, rbBjalklag.CheckedChanged
        If rbBjalklag.Checked Then
            cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam
        Else
            cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.RoofBeam
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBacka.Click
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
End Class
