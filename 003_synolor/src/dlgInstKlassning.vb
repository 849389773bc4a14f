' A settings dialog for classification, kept in sync with the shared
' cyraDex.Construction.Classification settings. When the form is shown, it fills its labels, text
' boxes and check boxes from those settings, and chkClassification decides which inputs can be
' edited. Each text box is passed through its setting's Validate as it loses focus. The check
' boxes are written back on OK or when chkClassification is clicked. OK hides the form instead of
' closing it.
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Public Class dlgInstKlassning
    Inherits System.Windows.Forms.Form
    Private Sub dlgInstKlassning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()

    End Sub


    ''' <summary>
    ''' Shown is raised only the first time the form is displayed, so a hidden instance shown again
    ''' does not reload here.
    ''' </summary>
    Private Sub dlgInstKlassning_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        lblAref.Text = cyraDex.Construction.Classification.ARef.txt
        lblBref.Text = cyraDex.Construction.Classification.BRef.txt
        ' chkClassification must be set before Skriv, because Skriv reads it to enable or disable
        ' every other input.
        chkClassification.Checked = cyraDex.Construction.Classification.Calc.Value
        Skriv()

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Only the four check boxes are stored here; the text box values reach the settings only
        ' through the Validate calls in the Validating handlers.
        cyraDex.Construction.Classification.Calc.Value = chkClassification.Checked
        cyraDex.Construction.Classification.CalcAloadsComb.Value = chkALoadComb.Checked
        cyraDex.Construction.Classification.CalcBLoadsComb.Value = chkBLoadComb.Checked
        cyraDex.Construction.Classification.TrafficLoadsIncluded.Value = chkTrafficLoadsIncluded.Checked
        Me.Hide()
    End Sub
    Private Sub edtAnew_bending_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtAnew_bending.Validating
        ' The text returned by Validate replaces what was typed, and e.Cancel is passed along with
        ' it. The five handlers below follow the same pattern, each with its own setting.
        Me.edtAnew_bending.Text = cyraDex.Construction.Classification.ANew_bending.Validate(Me.edtAnew_bending.Text, e.Cancel)
    End Sub
    Private Sub edtAnew_shear_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtAnew_shear.Validating
        Me.edtAnew_shear.Text = cyraDex.Construction.Classification.ANew_shear.Validate(Me.edtAnew_shear.Text, e.Cancel)
    End Sub
    Private Sub edtBnew_bending_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtBnew_bending.Validating
        Me.edtBnew_bending.Text = cyraDex.Construction.Classification.BNew_bending.Validate(Me.edtBnew_bending.Text, e.Cancel)
    End Sub
    Private Sub edtBnew_shear_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtBnew_shear.Validating
        Me.edtBnew_shear.Text = cyraDex.Construction.Classification.BNew_shear.Validate(Me.edtBnew_shear.Text, e.Cancel)
    End Sub
    Private Sub edtAfaktor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtAFaktor.Validating
        Me.edtAFaktor.Text = cyraDex.Construction.Classification.AFactor.Validate(Me.edtAFaktor.Text, e.Cancel)
    End Sub
    Private Sub edtBfaktor_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtBFaktor.Validating
        Me.edtBFaktor.Text = cyraDex.Construction.Classification.BFactor.Validate(Me.edtBFaktor.Text, e.Cancel)
    End Sub
    ''' <summary>
    ''' Copies every stored value into the controls, overwriting anything unsaved, then enables or
    ''' disables all nine inputs together from chkClassification.
    ''' </summary>
    Private Sub Skriv()
        Me.edtAnew_bending.Text = cyraDex.Construction.Classification.ANew_bending.txt
        Me.edtAnew_shear.Text = cyraDex.Construction.Classification.ANew_shear.txt
        Me.edtBnew_bending.Text = cyraDex.Construction.Classification.BNew_bending.txt
        Me.edtBnew_shear.Text = cyraDex.Construction.Classification.BNew_shear.txt
        Me.edtAFaktor.Text = cyraDex.Construction.Classification.AFactor.txt
        Me.edtBFaktor.Text = cyraDex.Construction.Classification.BFactor.txt
        Me.chkALoadComb.Checked = cyraDex.Construction.Classification.CalcAloadsComb.Value
        Me.chkBLoadComb.Checked = cyraDex.Construction.Classification.CalcBLoadsComb.Value
        Me.chkTrafficLoadsIncluded.Checked = cyraDex.Construction.Classification.TrafficLoadsIncluded.Value
        Dim Calc As Boolean = Me.chkClassification.Checked
        Me.edtAnew_bending.Enabled = Calc
        Me.edtAnew_shear.Enabled = Calc
        Me.edtBnew_bending.Enabled = Calc
        Me.edtBnew_shear.Enabled = Calc
        Me.edtAFaktor.Enabled = Calc
        Me.edtBFaktor.Enabled = Calc
        Me.chkALoadComb.Enabled = Calc
        Me.chkBLoadComb.Enabled = Calc
        Me.chkTrafficLoadsIncluded.Enabled = Calc

    End Sub

    ''' <summary>
    ''' This handles Click rather than CheckedChanged, so setting Checked in code (as in Shown) does
    ''' not run it. The three sub check boxes are saved first because Skriv reloads them from the
    ''' settings, which would otherwise lose the user's unsaved ticks.
    ''' </summary>
    Private Sub chkClassification_CheckedChanged(sender As Object, e As EventArgs) Handles chkClassification.Click
        cyraDex.Construction.Classification.Calc.Value = chkClassification.Checked
        cyraDex.Construction.Classification.CalcAloadsComb.Value = chkALoadComb.Checked
        cyraDex.Construction.Classification.CalcBLoadsComb.Value = chkBLoadComb.Checked
        cyraDex.Construction.Classification.TrafficLoadsIncluded.Value = chkTrafficLoadsIncluded.Checked
        Skriv()
    End Sub

End Class
