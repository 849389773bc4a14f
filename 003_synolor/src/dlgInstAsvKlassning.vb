''' <summary>
''' A dialog for shear curve display options that reads stored flags into check boxes and writes
''' them back on OK. On Shown it lists every entry from clsLines, selects each one, and copies three
''' flags into the boxes. The mode flag starts true from the constructor and is changed by
''' SetAsvVdVcDiagram or SetAsvDiagram; it both shows or hides the cover-curve box and decides
''' whether that box is saved.
''' </summary>
Public Class dlgInstAsvKlassning
    ''' <summary>
    ''' True hides the cover-curve box and leaves its stored flag unchanged on OK.
    ''' </summary>
    Private bAsvVdVcDiagram As Boolean

    Public Sub New()
        InitializeComponent()
        Form_Initialize()
    End Sub

    Private Sub Form_Initialize()
        bAsvVdVcDiagram = True
    End Sub

    Private Sub dlgInstAsvKlassning_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        OKButton.Text = basCyraDex.cyraDex.frm.OKButtonCaptionStang()
    End Sub

    Private Sub dlgInstAsvKlassning_Shown(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        Dim i As Short

        listVisaLinjer.Items.Clear()
        ' The list is cleared first so that showing the dialog again does not duplicate entries.
        For i = 0 To clsLines.Count - 1
            listVisaLinjer.Items.Insert(i, clsLines.desc(i))
            listVisaLinjer.SetSelected(i, True)
        Next i
        chkSkjuvKurvaLinjer.Checked = cyraDex.Construction.Graphics.ifULS_Shear_Curves.Value
        chkSkjuvTackKurva.Checked = cyraDex.Construction.Graphics.isULS_Asw_CoverCurve.Value
        chkSkjuvKurvaMedel.Checked = cyraDex.Construction.CurrentReinforcment.ifBendingAverage.Value
        ' Max is only the inverse of Medel, and only Medel is saved.
        chkSkjuvKurvaMax.Checked = Not chkSkjuvKurvaMedel.Checked
    End Sub

    Public Sub SetAsvVdVcDiagram()
        bAsvVdVcDiagram = True
        chkSkjuvTackKurva.Visible = False
    End Sub

    Public Sub SetAsvDiagram()
        bAsvVdVcDiagram = False
        chkSkjuvTackKurva.Visible = True
    End Sub


    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Hiding does not dispose the form, so GetGuiData can still read the boxes.
        Me.Hide()
        Call GetGuiData()
    End Sub

    Private Sub btnVisa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVisa.Click

    End Sub


    Private Sub edtAnew_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtAnew.Validating

    End Sub

    Private Sub edtBnew_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBnew.Validating

    End Sub

    ''' <summary>The curve boxes set the shear-diagram flags; Medel chooses the mean envelope.</summary>
    Private Sub GetGuiData()
        cyraDex.Construction.Graphics.ifULS_Shear_Curves.Value = chkSkjuvKurvaLinjer.Checked
        If Not bAsvVdVcDiagram Then cyraDex.Construction.Graphics.isULS_Asw_CoverCurve.Value = chkSkjuvTackKurva.Checked
        cyraDex.Construction.CurrentReinforcment.ifBendingAverage.Value = chkSkjuvKurvaMedel.Checked
    End Sub

End Class
