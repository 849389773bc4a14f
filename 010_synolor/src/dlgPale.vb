''' <summary>
''' Indata för en påle, som en rad i dlgPalar: påltyp, påltyp drag, alpha, x, y, z, lutning och längd.
''' Visas vid musen när en påle högerklickas i planen.
''' </summary>
Public Class dlgPale
    ''' <summary>
    ''' Must be set before the dialog is shown. Shown reads from this pile, and Validating and OK
    ''' write back into it.
    ''' </summary>
    Public pal As clsPale

    Private Sub dlgPale_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' The caption is the pile's 1-based position in clsPalFile.List. A pile that is not in the
        ' list gives IndexOf -1 and the caption "Påle 0".
        Me.Text = "Påle " & (clsPalFile.List.IndexOf(pal) + 1).ToString()
        ' Both lists are cleared and refilled on every showing, in the same order as
        ' clsPalDataFile.List, so they follow any change to the pile-type file.
        cmbPaltyp.Items.Clear()
        cmbPaltypDrag.Items.Clear()
        For Each data As clsPalData In clsPalDataFile.List
            cmbPaltyp.Items.Add(data.desc)
            cmbPaltypDrag.Items.Add(data.desc)
        Next
        ' Påltyp drag används bara vid olika styvhet för dragna och tryckta pålar (som i dlgPalar).
        cmbPaltypDrag.Enabled = cyraDex.Construction.DifferentStiffnes.Value
        ' The selection is made by text: the stored key is turned into its description, and OK
        ' turns the text back into a key.
        cmbPaltyp.Text = clsPalDataFile.GetDesc(pal.Key.num)
        cmbPaltypDrag.Text = clsPalDataFile.GetDesc(pal.KeyTension.num)
        edtAlpha.Text = pal.Alpha.txt
        edtx.Text = pal.xcrd.txt
        edty.Text = pal.ycrd.txt
        edtz.Text = pal.zcrd.txt
        edtLutning.Text = pal.Lutning.txt
        edtLangd.Text = pal.Length.txt
    End Sub

    Private Sub edtAlpha_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtAlpha.Validating
        ' Each numeric field passes its text and e.Cancel to the parameter's Validate. The box
        ' then shows the text Validate returns, so these values are handled here rather than in
        ' OK.
        edtAlpha.Text = pal.Alpha.Validate(edtAlpha.Text, e.Cancel)
    End Sub

    Private Sub edtx_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtx.Validating
        edtx.Text = pal.xcrd.Validate(edtx.Text, e.Cancel)
    End Sub

    Private Sub edty_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edty.Validating
        edty.Text = pal.ycrd.Validate(edty.Text, e.Cancel)
    End Sub

    Private Sub edtz_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtz.Validating
        edtz.Text = pal.zcrd.Validate(edtz.Text, e.Cancel)
    End Sub

    Private Sub edtLutning_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtLutning.Validating
        edtLutning.Text = pal.Lutning.Validate(edtLutning.Text, e.Cancel)
    End Sub

    Private Sub edtLangd_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtLangd.Validating
        edtLangd.Text = pal.Length.Validate(edtLangd.Text, e.Cancel)
    End Sub

    Private Sub OKButton_Click(sender As Object, e As System.EventArgs) Handles OKButton.Click
        ' Only the two pile-type keys are written on OK. KeyTension is written even when
        ' cmbPaltypDrag is disabled, using the text that Shown put there.
        pal.Key.num = clsPalDataFile.GetKey(cmbPaltyp.Text)
        pal.KeyTension.num = clsPalDataFile.GetKey(cmbPaltypDrag.Text)
        Me.Hide()
    End Sub
End Class
