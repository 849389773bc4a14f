' Lets the user view and edit section forces and a set of material and load parameters held on
' basCyraDex.cyraDex.Construction, under its SnittKrafter and Parametrar objects. When shown, the
' form fills its text boxes from those objects. Each box's Validating handler passes the typed
' text through the matching object's Validate routine and writes the returned text back. OK and
' Back both call SetIndataParam on the two objects and then hide the form. The caller learns which
' button was pressed from Status.
Option Strict Off
Option Explicit On
Public Class dlgSnittKrafter
    ''' <summary>
    ''' Shared ToolTip for the input boxes; the Load handler sets a 250 ms automatic delay and
    ''' attaches the texts.
    ''' </summary>
    Private ToolTipText As New ToolTip

    Private Sub dlgSnittKrafter_Load(sender As Object, e As EventArgs) Handles Me.Load
      ToolTipText.AutomaticDelay = 250
      ToolTipText.SetToolTip(edtMsdBruks, basCyraDex.cyraDex.Construction.SnittKrafter.SMd_ToolTipText)
      ToolTipText.SetToolTip(edtNsdBruks, basCyraDex.cyraDex.Construction.SnittKrafter.SNd_ToolTipText)

      ' The tooltip says the normal force's eccentricity is measured from the top edge of the
      ' cross-section, positive upward.
      ToolTipText.SetToolTip(edten, "Normalkraftens excentricitet anges ifrån överkant tvärsnittet med positivt tecken uppåt.")
   End Sub
   Private Sub dlgSnittKrafter_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
      ' When clsfrm.Guiden is True, the form is one step of a guided sequence, so OK reads "Nästa
      ' >" and Back is visible. Otherwise OK reads "Stäng" and Back is hidden.
      If clsfrm.Guiden = True Then
         Me.OKButton.Text = "Nästa >"
         btnBacka.Visible = True
      Else
         Me.OKButton.Text = "Stäng"
         btnBacka.Visible = False
      End If
      skriv()
      ' Status is reset to eBreak on every showing, so it stays eBreak unless OK or Back replaces
      ' it, for example when the window is closed some other way.
      m_Status = enumDialogStatus.eBreak
   End Sub
   Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
      ' Both objects are told to take up their input before the form is hidden, and Status is set
      ' only afterwards.
      basCyraDex.cyraDex.Construction.Parametrar.SetIndataParam()
      basCyraDex.cyraDex.Construction.SnittKrafter.SetIndataParam()
      ' Hide rather than Close keeps this form instance alive, so it can be shown again.
      Me.Hide()
      m_Status = enumDialogStatus.eNext
   End Sub
   Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
      basCyraDex.cyraDex.Construction.Parametrar.SetIndataParam()
      basCyraDex.cyraDex.Construction.SnittKrafter.SetIndataParam()
      Me.Hide()
      m_Status = enumDialogStatus.ePrevious
   End Sub
   Private m_Status As enumDialogStatus
   Public Property Status() As enumDialogStatus
      Get
         Return m_Status
      End Get
      Set(ByVal Value As enumDialogStatus)
         m_Status = Value
      End Set
   End Property
   Private Sub edtMsdBruks_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtMsdBruks.Validating
      ' e.Cancel is handed to Validate together with the typed text, and the box then shows
      ' whatever text Validate returns.
      edtMsdBruks.Text = basCyraDex.cyraDex.Construction.SnittKrafter.SMdBruks.Validate(edtMsdBruks.Text, e.Cancel)
   End Sub
   Private Sub edtNsdBruks_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNsdBruks.Validating
      edtNsdBruks.Text = basCyraDex.cyraDex.Construction.SnittKrafter.SNdBruks.Validate(edtNsdBruks.Text, e.Cancel)
   End Sub
   Private Sub edtNexc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edten.Validating
      ' The eccentricity uses the mm variants Validatemm and txtmm, unlike the other boxes, which
      ' use Validate and txt.
      edten.Text = basCyraDex.cyraDex.Construction.SnittKrafter.en.Validatemm(edten.Text, e.Cancel)
   End Sub
   Private Sub edtBeta_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBeta.Validating
      edtBeta.Text = basCyraDex.cyraDex.Construction.Parametrar.kt.Validate(edtBeta.Text, e.Cancel)
   End Sub
   Private Sub edtZetaUk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtZetaUk.Validating
      edtZetaUk.Text = basCyraDex.cyraDex.Construction.Parametrar.ZetaUk.Validate(edtZetaUk.Text, e.Cancel)
   End Sub
   Private Sub edtFIeff_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtFIeff.Validating
      edtFIeff.Text = basCyraDex.cyraDex.Construction.Parametrar.FIeff.Validate(edtFIeff.Text, e.Cancel)
   End Sub
   Private Sub edtecs_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtecs.Validating
      edtecs.Text = basCyraDex.cyraDex.Construction.Parametrar.ecs.Validate(edtecs.Text, e.Cancel)
   End Sub
   Private Sub edtEs_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEs.Validating
      edtEs.Text = basCyraDex.cyraDex.Construction.Parametrar.Es.Validate(edtEs.Text, e.Cancel)
   End Sub
   Private Sub edtep_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtep.Validating
      edtep.Text = basCyraDex.cyraDex.Construction.Parametrar.ep.Validate(edtep.Text, e.Cancel)
   End Sub

   ''' <summary>
   ''' Copies each stored value's display text into its box; Shown calls this so every showing
   ''' reflects the current stored values.
   ''' </summary>
   Private Sub skriv()
      edtMsdBruks.Text = basCyraDex.cyraDex.Construction.SnittKrafter.SMdBruks.txt
      edtNsdBruks.Text = basCyraDex.cyraDex.Construction.SnittKrafter.SNdBruks.txt
      edten.Text = basCyraDex.cyraDex.Construction.SnittKrafter.en.txtmm
      edtBeta.Text = basCyraDex.cyraDex.Construction.Parametrar.kt.txt
      edtZetaUk.Text = basCyraDex.cyraDex.Construction.Parametrar.ZetaUk.txt
      edtFIeff.Text = basCyraDex.cyraDex.Construction.Parametrar.FIeff.txt
      edtecs.Text = basCyraDex.cyraDex.Construction.Parametrar.ecs.txt
      edtEs.Text = basCyraDex.cyraDex.Construction.Parametrar.Es.txt
      edtep.Text = basCyraDex.cyraDex.Construction.Parametrar.ep.txt
   End Sub


End Class
