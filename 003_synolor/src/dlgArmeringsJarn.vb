''' <summary>
''' A dialog that edits the fields of an AsBending object's BendingList. On Shown it fills the
''' reference combo from clsRef.Items and writes the current values into the boxes. Each control's
''' Validating handler then passes the typed text to the matching field and puts the returned text
''' back in the box. AsBending must be set before showing, because the Shown and Validating handlers
''' read it.
''' </summary>
Public Class dlgArmeringsJarn
   Dim _AsBending As clsAsBending
   Public Property AsBending() As clsAsBending
      Get
         Return _AsBending
      End Get
      Set(ByVal Value As clsAsBending)
         _AsBending = Value
      End Set
   End Property

   Private Sub dlgStang_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
      Me.cmbRef.Items.Clear()
      For Each ls As structRef In clsRef.Items
         Me.cmbRef.Items.Add(ls.desc)
      Next

      ' Skriv runs after the combo items are added, so setting cmbRef.Text happens against a
      ' filled list.
      Skriv()
   End Sub

   Private Sub dlgStang_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
   End Sub


   Private Sub Skriv()
      cmbRef.Text = AsBending.BendingList.Ref.txt
      ' One box serves two values: Delning when ifShowSpacing is True, otherwise Area. Skriv and
      ' edtArea_Validating must test the flag the same way.
      If AsBending.ifShowSpacing.Value = True Then
         edtArea.Text = AsBending.BendingList.Delning
      Else
         edtArea.Text = AsBending.BendingList.Area.txt
      End If
      edtxBeg.Text = AsBending.BendingList.xBeg.txt
      edtxEnd.Text = AsBending.BendingList.xEnd.txt
      edtLayer.Text = AsBending.BendingList.Layer.txt
      edtDiameter.Text = AsBending.BendingList.diam.txtmm
   End Sub


   Private Sub edtArea_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArea.Validating
      If AsBending.ifShowSpacing.Value = True Then
         AsBending.BendingList.Delning = edtArea.Text
      Else
         edtArea.Text = AsBending.BendingList.Area.Validatebase(edtArea.Text, e.Cancel)
      End If
      ' Cancel is cleared, so focus can leave the box even if Validatebase set it. The text
      ' Validatebase returned stays in the box.
      e.Cancel = False
   End Sub
   
   Private Sub edtxBeg_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtxBeg.Validating
      edtxBeg.Text = AsBending.BendingList.xBeg.Validate(edtxBeg.Text, e.Cancel)
   End Sub

   Private Sub edtxEnd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtxEnd.Validating
      edtxEnd.Text = AsBending.BendingList.xEnd.Validate(edtxEnd.Text, e.Cancel)
   End Sub

   Private Sub edtLager_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtLayer.Validating
      edtLayer.Text = AsBending.BendingList.Layer.Validate(edtLayer.Text, e.Cancel)
   End Sub

   Private Sub edtDiam_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDiameter.Validating
      edtDiameter.Text = AsBending.BendingList.diam.Validatemm(edtDiameter.Text, e.Cancel)
   End Sub

   Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
      ' Hide keeps the form instance, and values were already stored as each control validated.
      Me.Hide()
   End Sub

   Private Sub cmbRef_Validating(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs) Handles cmbRef.Validating
      ' The combo text is stored as typed, with no check against clsRef.Items.
      AsBending.BendingList.Ref.txt = cmbRef.Text
      e.Cancel = False
   End Sub
End Class
