''' <summary>
''' A dialog that shows and edits the input values held on cyraDex.Construction.Lasteffekt before
''' the next step runs. When shown, it fills the bearing list from Brigade.Bearing, preselects the
''' entry keyed 1, sets Status to eBreak and copies each value's txt into its box through Skriv.
''' Each box's Validating handler passes its text to the matching value's Validate and shows the
''' returned text. The three picture buttons set tecken to 1, 0 or -1 and swap the geometry image.
''' OK reads the chosen bearing file, passes tecken to Landfaste, hides the dialog, calls
''' SetIndataParam on Snittkrafter and on LastKomb.Comb, and only then sets Status to eNext.
''' </summary>
Public Class dlgLasteffektOppna

    ''' <summary>
    ''' Set to eBreak on every show and to eNext only as the last step of OK, so a caller reading
    ''' Status sees eNext only after OK has completed.
    ''' </summary>
    Private m_Status As enumDialogStatus


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Geometry sign handed to Landfaste on OK, set to 1, 0 or -1 by the picture buttons. Shown
    ''' does not reset it, so a reopened dialog keeps the last choice.
    ''' </summary>
    Private tecken As Integer = 1

    Private Sub dlgLasteffektOppna_Load(sender As Object, e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub dlgLasteffektOppna_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Label3.Text = cyraDex.Construction.Lasteffekt.Brigade.FilePath

        cmbBearing.Items.Clear()
        ' Items are added in the collection's enumeration order, while OK maps the list position
        ' back as SelectedIndex + 1. The two agree only when the keys run 1, 2, 3 and so on in
        ' that order.
        For Each bearingfile As KeyValuePair(Of Integer, String) In cyraDex.Construction.Lasteffekt.Brigade.Bearing
            cmbBearing.Items.Add(bearingfile.Value)
        Next
        ' Setting Text to the value keyed 1 selects the matching item as the default bearing.
        cmbBearing.Text = cyraDex.Construction.Lasteffekt.Brigade.Bearing(1)

        ' Reset on each show so that an eNext left over from an earlier OK does not carry into
        ' this showing.
        m_Status = enumDialogStatus.eBreak
        Call Skriv()
    End Sub

    Private Sub edtPlushojd_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtPlushojd.Validating
        ' Every Validating handler in this class works the same way. Validate receives the typed
        ' text and e.Cancel and returns the text to display. If e.Cancel ends up True, WinForms
        ' keeps focus in that box.
        edtPlushojd.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.AktuellPlusHojd.Validate(edtPlushojd.Text, e.Cancel)
    End Sub

    Private Sub edtLager_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtLager.Validating
        edtLager.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.PlusHojd.Validate(edtLager.Text, e.Cancel)
    End Sub

    Private Sub edtBx_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtBx.Validating
        edtBx.Text = cyraDex.Construction.Lasteffekt.BX.Validate(edtBx.Text, e.Cancel)
    End Sub

    Private Sub edtBy_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtBy.Validating
        edtBy.Text = cyraDex.Construction.Lasteffekt.BY.Validate(edtBy.Text, e.Cancel)
    End Sub

    Private Sub edtt_bpl_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtt_bpl.Validating
        edtt_bpl.Text = cyraDex.Construction.Lasteffekt.Grundplatta.t_bpl.Validate(edtt_bpl.Text, e.Cancel)
    End Sub

    Private Sub edtBy_mur_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtby_mur.Validating
        edtby_mur.Text = cyraDex.Construction.Lasteffekt.by_mur.Validate(edtby_mur.Text, e.Cancel)
    End Sub

    Private Sub edtt_mur_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtt_mur.Validating
        edtt_mur.Text = cyraDex.Construction.Lasteffekt.t_mur.Validate(edtt_mur.Text, e.Cancel)
    End Sub

    Private Sub edtXpc_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtXpc.Validating
        edtXpc.Text = cyraDex.Construction.Lasteffekt.xpc.Validate(edtXpc.Text, e.Cancel)
    End Sub

    Private Sub edtYpc_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtYpc.Validating
        edtYpc.Text = cyraDex.Construction.Lasteffekt.ypc.Validate(edtYpc.Text, e.Cancel)
    End Sub

    Private Sub edth_jord_left_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edth_jord_left.Validating
        edth_jord_left.Text = cyraDex.Construction.Lasteffekt.Grundplatta.h_jord_left.Validate(edth_jord_left.Text, e.Cancel)
    End Sub

    Private Sub edth_jord_right_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edth_jord_right.Validating
        edth_jord_right.Text = cyraDex.Construction.Lasteffekt.Grundplatta.h_jord_right.Validate(edth_jord_right.Text, e.Cancel)
    End Sub

    Private Sub edtqoverlast_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtqoverlast.Validating
        edtqoverlast.Text = cyraDex.Construction.Lasteffekt.Grundplatta.qoverlast.Validate(edtqoverlast.Text, e.Cancel)
    End Sub

    Private Sub edtk0_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtk0.Validating
        edtk0.Text = cyraDex.Construction.Lasteffekt.Grundplatta.k0.Validate(edtk0.Text, e.Cancel)
    End Sub

    Private Sub edtYf_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtYf.Validating
        edtYf.Text = cyraDex.Construction.Lasteffekt.Grundplatta.gamma_jord.Validate(edtYf.Text, e.Cancel)
    End Sub

    Private Sub edtYc_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtYc.Validating
        edtYc.Text = cyraDex.Construction.Lasteffekt.Grundplatta.gamma_btg.Validate(edtYc.Text, e.Cancel)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' The list position is zero-based, but the bearing keys start at 1. For example, the
        ' second item has index 1 and reads key 2. With no item selected, the index is -1 and key
        ' 0 is passed.
        cyraDex.Construction.Lasteffekt.Brigade.ReadFile(cmbBearing.SelectedIndex + 1)
        cyraDex.Construction.Lasteffekt.Landfaste(tecken)


        ' Hiding ends a modal ShowDialog but keeps the instance, so the caller can still read
        ' Status.
        Me.Hide()
        ' Both SetIndataParam calls run after the file read and Landfaste, in this order.
        cyraDex.Construction.Lasteffekt.Snittkrafter.SetIndataParam()
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.SetIndataParam()

        ' Reached only if none of the calls above throws, so eNext marks a fully completed OK.
        m_Status = enumDialogStatus.eNext

    End Sub

    ''' <summary>
    ''' Fills each box from its value's txt, the reverse direction of the Validating handlers, which
    ''' write validated text back from Validate.
    ''' </summary>
    Private Sub Skriv()
        edtPlushojd.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.AktuellPlusHojd.txt
        edtLager.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.PlusHojd.txt

        edtBx.Text = cyraDex.Construction.Lasteffekt.BX.txt
        edtBy.Text = cyraDex.Construction.Lasteffekt.BY.txt

        edtby_mur.Text = cyraDex.Construction.Lasteffekt.by_mur.txt
        edtt_mur.Text = cyraDex.Construction.Lasteffekt.t_mur.txt

        edtXpc.Text = cyraDex.Construction.Lasteffekt.xpc.txt
        edtYpc.Text = cyraDex.Construction.Lasteffekt.ypc.txt

        edtt_bpl.Text = cyraDex.Construction.Lasteffekt.Grundplatta.t_bpl.txt
        edth_jord_left.Text = cyraDex.Construction.Lasteffekt.Grundplatta.h_jord_left.txt
        edth_jord_right.Text = cyraDex.Construction.Lasteffekt.Grundplatta.h_jord_right.txt
        edtqoverlast.Text = cyraDex.Construction.Lasteffekt.Grundplatta.qoverlast.txt
        edtk0.Text = cyraDex.Construction.Lasteffekt.Grundplatta.k0.txt

        edtYf.Text = cyraDex.Construction.Lasteffekt.Grundplatta.gamma_jord.txt
        edtYc.Text = cyraDex.Construction.Lasteffekt.Grundplatta.gamma_btg.txt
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
    ''' Each picture button pairs a tecken value with its geometry image: 1 with Geometri1, 0 with
    ''' Geometri2 and -1 with Geometri3.
    ''' </summary>
    Private Sub buttonPicture1_Click(sender As Object, e As System.EventArgs) Handles buttonPicture1.Click
        tecken = 1
        PictureBox1.Image = My.Resources.Geometri1
    End Sub
    Private Sub buttonPicture2_Click(sender As Object, e As System.EventArgs) Handles buttonPicture2.Click
        tecken = 0
        PictureBox1.Image = My.Resources.Geometri2
    End Sub
    Private Sub buttonPicture3_Click(sender As Object, e As System.EventArgs) Handles buttonPicture3.Click
        tecken = -1
        PictureBox1.Image = My.Resources.Geometri3
    End Sub

End Class
