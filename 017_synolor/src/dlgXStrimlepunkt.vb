''' <summary>
''' Edits the Krd text and Typ choice of pStrimla, which must be assigned before the form is shown.
''' Shown refills the combo with Typ entries 0 to Antal-1, then skriv loads the current values into
''' the controls. Validating writes edits back: the combo index goes into Typ.Index and never
''' cancels, and the text goes through Krd.Validate, which may cancel. OK only hides the form, so it
''' can be shown again.
''' </summary>
Public Class dlgXStrimlepunkt

   Public Property pStrimla As synolor.clsStrimla

   Private Sub dlgXStrimlepunkt_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
      Dim i As Short
      cmbTyp.Items.Clear()
      For i = 0 To pStrimla.Typ.Antal - 1
         cmbTyp.Items.Insert(i, pStrimla.Typ(i))
      Next i
      Call skriv()
   End Sub

   Private Sub dlgXStrimlepunkt_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

      OKButton.Text = cyraDex.frm.OKButtonCaptionStang()

   End Sub

   Private Sub cmbTyp_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbTyp.Validating
      pStrimla.Typ.Index = cmbTyp.SelectedIndex
      e.Cancel = False
   End Sub

   Private Sub edtXkrd_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtXkrd.Validating
      edtXkrd.Text = pStrimla.Krd.Validate(edtXkrd.Text, e.Cancel)
   End Sub

   Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs) Handles OKButton.Click
      Me.Hide()
   End Sub

   Private Sub skriv()
      edtXkrd.Text = pStrimla.Krd.txt
      cmbTyp.Text = pStrimla.Typ.text
   End Sub

End Class
