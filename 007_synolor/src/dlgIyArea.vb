''' <summary>
''' Dialog that edits the Emodul, Iy and Area values of the assigned IyArea through three text boxes
''' and reports through Status how it was left. IyArea must be set before the form is shown, because
''' Shown fills the fields from it with Skriv and the Validating handlers pass each entry to its
''' value. OK and Backa both call SetIndataParam, hide the form and then set Status to eNext or
''' ePrevious.
''' </summary>
Public Class dlgIyArea

#Region "Private"
    ''' <summary>
    ''' Shown sets this to eBreak, so it stays eBreak unless OK or Backa is clicked afterwards.
    ''' </summary>
    Private m_Status As enumDialogStatus
#End Region
#Region "Public"
    Property IyArea As clsTvarsnittIyArea
    Property btnStandard As Boolean = True
#End Region

    Private Sub dlgIyArea_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub dlgIyArea_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' When btnStandard is False, Backa is hidden and OK gets the caption from
        ' OKButtonCaptionStang.
        If btnStandard Then
            cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Else
            btnBacka.Visible = False
            OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
        End If
        Skriv()
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub edtEmodul_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtEmodul.Validating
        ' The returned string replaces the typed text, and e.Cancel is handed to the validator.
        edtEmodul.Text = IyArea.Emodul.Validate(edtEmodul.Text, e.Cancel)
    End Sub

    Private Sub edtIy_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtIy.Validating
        edtIy.Text = IyArea.Iy.Validatebase(edtIy.Text, e.Cancel)
    End Sub

    Private Sub edtArea_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtArea.Validating
        edtArea.Text = IyArea.Area.Validatebase(edtArea.Text, e.Cancel)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        IyArea.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(sender As Object, e As EventArgs) Handles btnBacka.Click
        IyArea.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies each value's txt into its text box.
    ''' </summary>
    Private Sub Skriv()
        edtEmodul.Text = IyArea.Emodul.txt
        edtIy.Text = IyArea.Iy.txt
        edtArea.Text = IyArea.Area.txt
    End Sub

End Class
