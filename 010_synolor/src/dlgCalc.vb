''' <summary>
''' Guidens sista steg och Beräkna > Kombinerade pålkrafter: beräknar pålkrafterna för alla laster och
''' lastkombinationer (clsEc702.BeraknaPalKrafter).
''' </summary>
Public Class dlgCalc
    Private m_Status As enumDialogStatus

    Private Sub dlgCalc_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, "Beräkna")
        ' Reset on every showing, so closing the dialog any way other than OK or Backa reports
        ' eBreak to the caller.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub OKButton_Click(sender As Object, e As System.EventArgs) Handles OKButton.Click
        ' The pile forces are computed before Status becomes eNext, so a caller that sees eNext
        ' can read the results.
        cyraDex.Construction.BeraknaPalKrafter()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(sender As Object, e As System.EventArgs) Handles btnBacka.Click
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property
End Class
