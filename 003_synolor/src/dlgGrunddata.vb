' A step dialog that edits a few values held on cyraDex.Construction. When it is shown, the shared
' frame wires up its OK and Back buttons, and the check boxes and text boxes are loaded from
' Construction. OK and Back both copy the check boxes back, hide the form and record which way to
' go in Status. The caller reads that status to move to the next or previous step.
#Region "Imports statements"

Imports System.ComponentModel

#End Region

Public Class dlgGrunddata


#Region "Variables and Properties"

    Private ToolTipText As New System.Windows.Forms.ToolTip()
    Private m_Status As enumDialogStatus

#End Region

#Region "Form event methods"

    Private Sub dlgGrunddataBro11_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' AutomaticDelay is in milliseconds, and setting it also adjusts the tooltip's initial,
        ' reshow and auto-pop delays.
        ToolTipText.AutomaticDelay = 250
        ToolTipText.SetToolTip(Me.chkGeometri, "Varierande tvärsnitt eller koordinater")

    End Sub

    Private Sub dlgGrunddataBro11_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown

        basCyraDex.cyraDex.frm.SetOkAndBackaButton(Me.OKButton, Me.btnBacka, Nothing)

        Me.chkSLSCrackControl.Checked = cyraDex.Construction.omSLSCrackControl.Value
        Me.chkSLSCrackWidth.Checked = cyraDex.Construction.omSLSCrackWidth.Value
        Me.chkGeometri.Checked = cyraDex.Construction.omGeometri.Value


        Call Me.skriv()

        ' Status starts at eBreak on each showing, so closing the form without OK or Back leaves
        ' it at eBreak.
        Me.m_Status = enumDialogStatus.eBreak

    End Sub

    Private Sub edtAntalSnitt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNoOfSections.Validating
        ' The box shows whatever Validate returns, and e.Cancel is handed to it as well.
        Me.edtNoOfSections.Text = cyraDex.Construction.NoOfSections.Validate(Me.edtNoOfSections.Text, e.Cancel)
    End Sub

    Private Sub edtLengd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtLength.Validating
        Me.edtLength.Text = cyraDex.Construction.Length.Validate(Me.edtLength.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' Fills only the two text boxes; the check boxes are set in Shown.
    ''' </summary>
    Private Sub skriv()
        Me.edtNoOfSections.Text = cyraDex.Construction.NoOfSections.txt
        Me.edtLength.Text = cyraDex.Construction.Length.txt
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.GetGUIValues()
        Me.Hide()
        ' Set after hiding, so the caller sees eNext once the form is gone.
        Me.m_Status = enumDialogStatus.eNext

    End Sub

    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        Me.GetGUIValues()
        Me.Hide()
        ' Same as OK, except the caller is told to go back.
        Me.m_Status = enumDialogStatus.ePrevious
    End Sub

#End Region

#Region "Methods"

    Public Property Status() As enumDialogStatus
        Get
            Return Me.m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            Me.m_Status = Value
        End Set
    End Property

    ''' <summary>
    ''' Copies the three check boxes back to cyraDex.Construction.
    ''' </summary>
    Private Sub GetGUIValues()
        cyraDex.Construction.omSLSCrackControl.Value = Me.chkSLSCrackControl.Checked
        cyraDex.Construction.omSLSCrackWidth.Value = Me.chkSLSCrackWidth.Checked
        cyraDex.Construction.omGeometri.Value = Me.chkGeometri.Checked
    End Sub

#End Region

End Class
