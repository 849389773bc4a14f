' Shows the plate geometry, load position and ground values held in cyraDex.Construction (its
' Geometri and Mark groups) and lets them be edited. When the dialog is shown, Skriv copies each
' model value into its text box and the status is reset to eBreak. Each text box's Validating
' handler sends its text to the matching model entry and writes the returned text back. OK and
' Backa hide the dialog and record eNext or ePrevious, which is exposed through the Status
' property.
Imports VB = Microsoft.VisualBasic
Public Class dlgGeometri
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' A ToolTip component, not a string. It carries the hover help that the Load handler sets on
    ''' the two load-position boxes.
    ''' </summary>
    Dim ToolTipText As ToolTip = New ToolTip()

    Private Sub dlgGeometri_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' AutomaticDelay is in milliseconds, and WinForms derives the initial, reshow and autopop
        ' delays from it.
        ToolTipText.AutomaticDelay = 250

        ToolTipText.SetToolTip(edtXpc, "Placering av lastangreppspunkten i x riktningen, avstånd från vänster plattkant")
        ToolTipText.SetToolTip(edtYpc, "Placering av lastangreppspunkten i y riktningen, avstånd från främre plattkant")

    End Sub
    Private Sub dlgGeometri_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)

        Skriv()

        ' This runs after Skriv on every showing. Closing the dialog any way other than OK or
        ' Backa therefore leaves eBreak from this showing, not a status left over from an earlier
        ' one.
        m_Status = enumDialogStatus.eBreak   ' Default

    End Sub


    ''' <summary>
    ''' Every Validating handler follows the same pattern: the model entry receives the box text and
    ''' e.Cancel, and the box is overwritten with the text the entry returns.
    ''' </summary>
    Private Sub edtLy_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtLy.Validating
        edtLy.Text = cyraDex.Construction.Geometri.ly.Validate(edtLy.Text, e.Cancel)
    End Sub

    Private Sub edtLx_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtLx.Validating
        edtLx.Text = cyraDex.Construction.Geometri.lx.Validate(edtLx.Text, e.Cancel)
    End Sub
    Private Sub edtXpc_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtXpc.Validating
        edtXpc.Text = cyraDex.Construction.Geometri.Xpc.Validate(edtXpc.Text, e.Cancel)
    End Sub
    Private Sub edtYpc_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtYpc.Validating
        edtYpc.Text = cyraDex.Construction.Geometri.Ypc.Validate(edtYpc.Text, e.Cancel)
    End Sub
    Private Sub edtZvk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtZvk.Validating
        edtZvk.Text = cyraDex.Construction.Mark.Zvk.Validate(edtZvk.Text, e.Cancel)
    End Sub

    Private Sub edtZvm_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtZvm.Validating
        edtZvm.Text = cyraDex.Construction.Mark.Zvm.Validate(edtZvm.Text, e.Cancel)
    End Sub
    Private Sub edtZhm_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtZhm.Validating
        edtZhm.Text = cyraDex.Construction.Mark.Zhm.Validate(edtZhm.Text, e.Cancel)
    End Sub
    Private Sub edtZhk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtZhk.Validating
        edtZhk.Text = cyraDex.Construction.Mark.Zhk.Validate(edtZhk.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' The Hh, Hm, Hv, Bx and By boxes go through Validatemm, matching the txtmm that Skriv uses to
    ''' fill them. Any new field should pair these the same way.
    ''' </summary>
    Private Sub edtHh_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtHh.Validating
        edtHh.Text = cyraDex.Construction.Geometri.Hh.Validatemm(edtHh.Text, e.Cancel)
    End Sub

    Private Sub edtHm_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtHm.Validating
        edtHm.Text = cyraDex.Construction.Geometri.Hm.Validatemm(edtHm.Text, e.Cancel)
    End Sub
    Private Sub edtHv_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtHv.Validating
        edtHv.Text = cyraDex.Construction.Geometri.Hv.Validatemm(edtHv.Text, e.Cancel)
    End Sub
    Private Sub edtBx_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtBx.Validating
        edtBx.Text = cyraDex.Construction.Geometri.Bx.Validatemm(edtBx.Text, e.Cancel)
    End Sub
    Private Sub edtBy_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtBy.Validating
        edtBy.Text = cyraDex.Construction.Geometri.By.Validatemm(edtBy.Text, e.Cancel)
    End Sub
    Private Sub edtHz_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtHz.Validating
        ' Hz uses plain Validate, matching the txt that Skriv reads for it, even though it sits
        ' among the mm fields.
        edtHz.Text = cyraDex.Construction.Geometri.Hz.Validate(edtHz.Text, e.Cancel)
    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' Hides rather than closes, so the form and its control values stay alive after this
        ' handler.
        Me.Hide() : m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBacka.Click
        Me.Hide() : m_Status = enumDialogStatus.ePrevious
    End Sub
    Public Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills the text boxes from the model only. Nothing is written back here, because the
    ''' write-back happens in the Validating handlers.
    ''' </summary>
    Private Sub Skriv()

        ' Plattstrimla? - Y-bredd och lastplacering är fixa
        Dim bVis As Boolean = Not (cyraDex.Construction.PlattstrimlaJN.Value)
        ' In plate-strip mode (PlattstrimlaJN true), the y width and load y position are fixed, so
        ' their boxes are hidden.
        edtLy.Visible = bVis : edtYpc.Visible = bVis : edtBy.Visible = bVis
        ' When hidden, these three boxes are not refreshed and keep whatever text they held
        ' before.
        If bVis Then
            edtLy.Text = cyraDex.Construction.Geometri.ly.txt
            edtYpc.Text = cyraDex.Construction.Geometri.Ypc.txt
            edtBy.Text = cyraDex.Construction.Geometri.By.txtmm
        End If

        edtLx.Text = cyraDex.Construction.Geometri.lx.txt
        edtXpc.Text = cyraDex.Construction.Geometri.Xpc.txt


        edtZvk.Text = cyraDex.Construction.Mark.Zvk.txt
        edtZvm.Text = cyraDex.Construction.Mark.Zvm.txt
        edtZhm.Text = cyraDex.Construction.Mark.Zhm.txt
        edtZhk.Text = cyraDex.Construction.Mark.Zhk.txt

        edtHh.Text = cyraDex.Construction.Geometri.Hh.txtmm
        edtHm.Text = cyraDex.Construction.Geometri.Hm.txtmm
        edtHv.Text = cyraDex.Construction.Geometri.Hv.txtmm

        edtBx.Text = cyraDex.Construction.Geometri.Bx.txtmm

        edtHz.Text = cyraDex.Construction.Geometri.Hz.txt


    End Sub


End Class
