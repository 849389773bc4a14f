''' <summary>
''' Indata > Grunddata (the guide's first step): whether the continuous beam carries a roof
''' (takbalk) or a floor (bjälklag), Load.BeamLoadTypes; the loads, their dialog and combinations
''' follow it; a program may offer more types (clsBeamLoad.Lasttyper: bro, travers, snöficka).
''' Nästa and Föregående set Status for the guide.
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
        ' The types the program does not offer are hidden and the dialog shrinks to the rest.
        Dim n As Integer = 2
        For Each kv In Knappar()
            kv.Value.Visible = clsBeamLoad.Lasttyper.Contains(kv.Key)
            If kv.Value.Visible And kv.Key > enumBeamLoadTypes.FloorBeam Then n += 1
        Next
        frameBalktyp.Height = 28 + 26 * n
        OKButton.Top = frameBalktyp.Bottom + caeFrmSize.marg
        btnBacka.Top = OKButton.Top
        ClientSize = New Size(ClientSize.Width, OKButton.Bottom + caeFrmSize.marg)
        rbBjalklag.Checked = cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam
        rbBro.Checked = cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.Bridge
        rbTravers.Checked = cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.Travers
        rbSnoficka.Checked = cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.SnowLocal
        rbTakbalk.Checked = cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.RoofBeam
        ' Stays eBreak unless a button sets it, so closing the window reads as a break.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Function Knappar() As Dictionary(Of enumBeamLoadTypes, RadioButton)
        Return New Dictionary(Of enumBeamLoadTypes, RadioButton) From {
            {enumBeamLoadTypes.RoofBeam, rbTakbalk}, {enumBeamLoadTypes.FloorBeam, rbBjalklag},
            {enumBeamLoadTypes.Bridge, rbBro}, {enumBeamLoadTypes.Travers, rbTravers}, {enumBeamLoadTypes.SnowLocal, rbSnoficka}}
    End Function

    Private Sub rbTakbalk_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rbTakbalk.CheckedChanged, rbBjalklag.CheckedChanged, rbBro.CheckedChanged, rbTravers.CheckedChanged, rbSnoficka.CheckedChanged
        For Each kv In Knappar()
            If kv.Value.Checked Then cyraDex.Construction.Load.BeamLoadTypes = kv.Key
        Next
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
