''' <summary>
''' Shows and edits the reinforcement of up to ten layers along the top edge and ten along the
''' bottom edge of the section held in cyraDex.Construction, one text field per layer and edge. Each
''' time the form becomes visible, it sets the tooltips by section type and redraws the section
''' preview. It then fills the fields from AsTop.Jarn and AsBottom.Jarn, and sets Status to eBreak.
''' Each field's Validating handler sends the typed text through the matching Jarn item's Validate
''' and writes the result back. OK and Backa hide the form and leave eNext or ePrevious in Status
''' for the code that shows it.
''' </summary>
Public Class dlgArmeringsmangd

    ''' <summary>
    ''' This runs each time the form becomes visible. The tooltips, the field texts and eBreak are
    ''' therefore set again whenever the form is hidden and shown again.
    ''' </summary>
    Private Sub dlgArmeringsmangd_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' VisibleChanged also fires when OK or Backa calls Hide, so this exit keeps a hide from
        ' redrawing the graphics and refilling the fields.
        If Not Me.Visible Then Exit Sub
        ' Sätter default-knapp och ESC-knapp
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)

        ' Static makes one ToolTip per form instance, created on the first show and reused
        ' afterwards. SetToolTip replaces a control's earlier text, so a change of section type
        ' between shows gives the new wording.
        Static toolTip1 As New ToolTip()
        ' AutomaticDelay is in milliseconds, and WinForms derives the tooltip's other delays from
        ' it.
        toolTip1.AutomaticDelay = 250

        ' When the section is not a beam, each field holds the spacing for its layer. For a beam,
        ' it holds the number of bars in that layer. The field index always matches the layer
        ' number in the text.
        If Not clsSecType.beam Then
            toolTip1.SetToolTip(edtArmOkLager1, "Delning lager 1 överkant")
            toolTip1.SetToolTip(edtArmOkLager2, "Delning lager 2 överkant")
            toolTip1.SetToolTip(edtArmOkLager3, "Delning lager 3 överkant")
            toolTip1.SetToolTip(edtArmOkLager4, "Delning lager 4 överkant")
            toolTip1.SetToolTip(edtArmOkLager5, "Delning lager 5 överkant")
            toolTip1.SetToolTip(edtArmOkLager6, "Delning lager 6 överkant")
            toolTip1.SetToolTip(edtArmOkLager7, "Delning lager 7 överkant")
            toolTip1.SetToolTip(edtArmOkLager8, "Delning lager 8 överkant")
            toolTip1.SetToolTip(edtArmOkLager9, "Delning lager 9 överkant")
            toolTip1.SetToolTip(edtArmOkLager10, "Delning lager 10 överkant")

            toolTip1.SetToolTip(edtArmUkLager1, "Delning lager 1 underkant")
            toolTip1.SetToolTip(edtArmUkLager2, "Delning lager 2 underkant")
            toolTip1.SetToolTip(edtArmUkLager3, "Delning lager 3 underkant")
            toolTip1.SetToolTip(edtArmUkLager4, "Delning lager 4 underkant")
            toolTip1.SetToolTip(edtArmUkLager5, "Delning lager 5 underkant")
            toolTip1.SetToolTip(edtArmUkLager6, "Delning lager 6 underkant")
            toolTip1.SetToolTip(edtArmUkLager7, "Delning lager 7 underkant")
            toolTip1.SetToolTip(edtArmUkLager8, "Delning lager 8 underkant")
            toolTip1.SetToolTip(edtArmUkLager9, "Delning lager 9 underkant")
            toolTip1.SetToolTip(edtArmUkLager10, "Delning lager 10 underkant")
        Else
            toolTip1.SetToolTip(edtArmOkLager1, "Antal järn överkant lager 1")
            toolTip1.SetToolTip(edtArmOkLager2, "Antal järn överkant lager 2")
            toolTip1.SetToolTip(edtArmOkLager3, "Antal järn överkant lager 3")
            toolTip1.SetToolTip(edtArmOkLager4, "Antal järn överkant lager 4")
            toolTip1.SetToolTip(edtArmOkLager5, "Antal järn överkant lager 5")
            toolTip1.SetToolTip(edtArmOkLager6, "Antal järn överkant lager 6")
            toolTip1.SetToolTip(edtArmOkLager7, "Antal järn överkant lager 7")
            toolTip1.SetToolTip(edtArmOkLager8, "Antal järn överkant lager 8")
            toolTip1.SetToolTip(edtArmOkLager9, "Antal järn överkant lager 9")
            toolTip1.SetToolTip(edtArmOkLager10, "Antal järn överkant lager 10")

            toolTip1.SetToolTip(edtArmUkLager1, "Antal järn underkant lager 1")
            toolTip1.SetToolTip(edtArmUkLager2, "Antal järn underkant lager 2")
            toolTip1.SetToolTip(edtArmUkLager3, "Antal järn underkant lager 3")
            toolTip1.SetToolTip(edtArmUkLager4, "Antal järn underkant lager 4")
            toolTip1.SetToolTip(edtArmUkLager5, "Antal järn underkant lager 5")
            toolTip1.SetToolTip(edtArmUkLager6, "Antal järn underkant lager 6")
            toolTip1.SetToolTip(edtArmUkLager7, "Antal järn underkant lager 7")
            toolTip1.SetToolTip(edtArmUkLager8, "Antal järn underkant lager 8")
            toolTip1.SetToolTip(edtArmUkLager9, "Antal järn underkant lager 9")
            toolTip1.SetToolTip(edtArmUkLager10, "Antal järn underkant lager 10")
        End If

        ' Runs after the tooltips so the fields and drawing are reloaded from the model on every
        ' show, whatever was left in them last time.
        skriv()

        ' Endast när vi är inne på detta fönster kan den grafiska pekaren komma med och väljas.
        m_Status = enumDialogStatus.eBreak
    End Sub

    ''' <summary>
    ''' Hide comes first, and the VisibleChanged handler it triggers exits early, so eNext is the
    ''' value left in Status.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    ''' <summary>
    ''' Same order as OK, but leaves ePrevious so the caller can step back instead of forward.
    ''' </summary>
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
    '-------------------------------------------------------------------------------------------------
    Private m_Status As enumDialogStatus

    ''' <summary>
    ''' Lets outside code read how the dialog was left (eBreak while it is open, eNext or ePrevious
    ''' after a button) and set the value itself.
    ''' </summary>
    Public Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    ''' <summary>
    ''' Filled by cyraDex.Construction.Graphics.Create in DrawGraphics and read by the Paint
    ''' handler, so this list is the only link between building the drawing and showing it.
    ''' </summary>
    Dim drawObjects As New List(Of clsDrawObject)



    ''' <summary>
    ''' Wired to Picture1's Paint event despite its name. The background is cleared on every
    ''' repaint, so with an empty drawObjects list only the gray background appears.
    ''' </summary>
    Private Sub pictGrafik_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint

        ' Sätt bakgrundsfärgen
        e.Graphics.Clear(Color.LightGray)

        ' Items are plotted in list order, so later objects draw over earlier ones.
        For Each item As clsDrawObject In drawObjects
            item.Plot(e.Graphics, True, False)
        Next

    End Sub

    ''' <summary>
    ''' Builds the preview at the picture box's current pixel size. Because it only fills
    ''' drawObjects and requests a repaint, nothing is drawn until the Paint event runs.
    ''' </summary>
    Private Sub DrawGraphics()
        Dim intWidth As Integer
        Dim intHeight As Integer

        intWidth = Picture1.Width
        intHeight = Picture1.Height

        ' The diagram kind is set on the shared Graphics object before Create is called.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        ' The same drawObjects instance is passed each time, and Paint reads it, so Create's
        ' result must end up in this list for the preview to change.
        cyraDex.Construction.Graphics.Create(intWidth, intHeight, drawObjects, False)

        ' Invalidate only queues a repaint of Picture1; the actual plotting happens later in the
        ' Paint handler.
        Picture1.Invalidate()

    End Sub

    ''' <summary>
    ''' Redraws the preview and then copies the model's text for every layer into its field. It is
    ''' called on each show, so the fields always start from the model's current values.
    ''' </summary>
    Private Sub skriv()


        DrawGraphics()

        ' Field N maps to Jarn(N-1), so edtArmOkLager1 shows Jarn(0) and edtArmOkLager10 shows
        ' Jarn(9). The same offset is used by the Validating handlers below.
        edtArmOkLager1.Text = cyraDex.Construction.AsTop.Jarn(0).txt
        edtArmOkLager2.Text = cyraDex.Construction.AsTop.Jarn(1).txt
        edtArmOkLager3.Text = cyraDex.Construction.AsTop.Jarn(2).txt
        edtArmOkLager4.Text = cyraDex.Construction.AsTop.Jarn(3).txt
        edtArmOkLager5.Text = cyraDex.Construction.AsTop.Jarn(4).txt
        edtArmOkLager6.Text = cyraDex.Construction.AsTop.Jarn(5).txt
        edtArmOkLager7.Text = cyraDex.Construction.AsTop.Jarn(6).txt
        edtArmOkLager8.Text = cyraDex.Construction.AsTop.Jarn(7).txt
        edtArmOkLager9.Text = cyraDex.Construction.AsTop.Jarn(8).txt
        edtArmOkLager10.Text = cyraDex.Construction.AsTop.Jarn(9).txt

        ' The bottom-edge fields follow the same index offset, reading from AsBottom instead of
        ' AsTop.
        edtArmUkLager1.Text = cyraDex.Construction.AsBottom.Jarn(0).txt
        edtArmUkLager2.Text = cyraDex.Construction.AsBottom.Jarn(1).txt
        edtArmUkLager3.Text = cyraDex.Construction.AsBottom.Jarn(2).txt
        edtArmUkLager4.Text = cyraDex.Construction.AsBottom.Jarn(3).txt
        edtArmUkLager5.Text = cyraDex.Construction.AsBottom.Jarn(4).txt
        edtArmUkLager6.Text = cyraDex.Construction.AsBottom.Jarn(5).txt
        edtArmUkLager7.Text = cyraDex.Construction.AsBottom.Jarn(6).txt
        edtArmUkLager8.Text = cyraDex.Construction.AsBottom.Jarn(7).txt
        edtArmUkLager9.Text = cyraDex.Construction.AsBottom.Jarn(8).txt
        edtArmUkLager10.Text = cyraDex.Construction.AsBottom.Jarn(9).txt

    End Sub

    ''' <summary>
    ''' Validating runs when focus leaves the field. The typed text and e.Cancel go to
    ''' Jarn(0).Validate, and the field then shows whatever string it returns. If e.Cancel ends up
    ''' True, WinForms keeps the focus in this field.
    ''' </summary>
    Private Sub edtArmOkLager1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager1.Validating
        edtArmOkLager1.Text = cyraDex.Construction.AsTop.Jarn(0).Validate(edtArmOkLager1.Text, e.Cancel)
    End Sub
    ''' <summary>
    ''' Each top-edge handler repeats this pattern, with the field number one higher than its Jarn
    ''' index.
    ''' </summary>
    Private Sub edtArmOkLager2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager2.Validating
        edtArmOkLager2.Text = cyraDex.Construction.AsTop.Jarn(1).Validate(edtArmOkLager2.Text, e.Cancel)
    End Sub
    Private Sub edtArmOkLager3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager3.Validating
        edtArmOkLager3.Text = cyraDex.Construction.AsTop.Jarn(2).Validate(edtArmOkLager3.Text, e.Cancel)
    End Sub
    Private Sub edtArmOkLager4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager4.Validating
        edtArmOkLager4.Text = cyraDex.Construction.AsTop.Jarn(3).Validate(edtArmOkLager4.Text, e.Cancel)
    End Sub
    Private Sub edtArmOkLager5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager5.Validating
        edtArmOkLager5.Text = cyraDex.Construction.AsTop.Jarn(4).Validate(edtArmOkLager5.Text, e.Cancel)
    End Sub
    Private Sub edtArmOkLager6_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager6.Validating
        edtArmOkLager6.Text = cyraDex.Construction.AsTop.Jarn(5).Validate(edtArmOkLager6.Text, e.Cancel)
    End Sub
    Private Sub edtArmOkLager7_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager7.Validating
        edtArmOkLager7.Text = cyraDex.Construction.AsTop.Jarn(6).Validate(edtArmOkLager7.Text, e.Cancel)
    End Sub
    Private Sub edtArmOkLager8_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager8.Validating
        edtArmOkLager8.Text = cyraDex.Construction.AsTop.Jarn(7).Validate(edtArmOkLager8.Text, e.Cancel)
    End Sub
    Private Sub edtArmOkLager9_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager9.Validating
        edtArmOkLager9.Text = cyraDex.Construction.AsTop.Jarn(8).Validate(edtArmOkLager9.Text, e.Cancel)
    End Sub
    ''' <summary>
    ''' Last top-edge field, edtArmOkLager10, maps to Jarn(9), matching the tenth line filled in
    ''' skriv.
    ''' </summary>
    Private Sub edtArmOkLager10_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager10.Validating
        edtArmOkLager10.Text = cyraDex.Construction.AsTop.Jarn(9).Validate(edtArmOkLager10.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' The bottom-edge handlers mirror the top ones but validate against AsBottom, so a top entry
    ''' never changes a bottom layer.
    ''' </summary>
    Private Sub edtArmUkLager1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager1.Validating
        edtArmUkLager1.Text = cyraDex.Construction.AsBottom.Jarn(0).Validate(edtArmUkLager1.Text, e.Cancel)
    End Sub
    Private Sub edtArmUkLager2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager2.Validating
        edtArmUkLager2.Text = cyraDex.Construction.AsBottom.Jarn(1).Validate(edtArmUkLager2.Text, e.Cancel)
    End Sub
    Private Sub edtArmUkLager3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager3.Validating
        edtArmUkLager3.Text = cyraDex.Construction.AsBottom.Jarn(2).Validate(edtArmUkLager3.Text, e.Cancel)
    End Sub
    Private Sub edtArmUkLager4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager4.Validating
        edtArmUkLager4.Text = cyraDex.Construction.AsBottom.Jarn(3).Validate(edtArmUkLager4.Text, e.Cancel)
    End Sub
    Private Sub edtArmUkLager5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager5.Validating
        edtArmUkLager5.Text = cyraDex.Construction.AsBottom.Jarn(4).Validate(edtArmUkLager5.Text, e.Cancel)
    End Sub
    Private Sub edtArmUkLager6_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager6.Validating
        edtArmUkLager6.Text = cyraDex.Construction.AsBottom.Jarn(5).Validate(edtArmUkLager6.Text, e.Cancel)
    End Sub
    Private Sub edtArmUkLager7_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager7.Validating
        edtArmUkLager7.Text = cyraDex.Construction.AsBottom.Jarn(6).Validate(edtArmUkLager7.Text, e.Cancel)
    End Sub
    Private Sub edtArmUkLager8_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager8.Validating
        edtArmUkLager8.Text = cyraDex.Construction.AsBottom.Jarn(7).Validate(edtArmUkLager8.Text, e.Cancel)
    End Sub
    Private Sub edtArmUkLager9_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager9.Validating
        edtArmUkLager9.Text = cyraDex.Construction.AsBottom.Jarn(8).Validate(edtArmUkLager9.Text, e.Cancel)
    End Sub
    ''' <summary>
    ''' Last bottom-edge field, edtArmUkLager10, maps to AsBottom.Jarn(9); adding an eleventh field
    ''' would need its own handler and its own line in skriv.
    ''' </summary>
    Private Sub edtArmUkLager10_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager10.Validating
        edtArmUkLager10.Text = cyraDex.Construction.AsBottom.Jarn(9).Validate(edtArmUkLager10.Text, e.Cancel)
    End Sub
End Class
