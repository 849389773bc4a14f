' Edits twenty per-layer reinforcement values, ten for the top layers and ten for the bottom
' layers. When the form is shown, it sets the button captions for wizard or stand-alone use and
' picks one prompt text by language and section type. It then fills the text boxes through skriv,
' which also redraws the section sketch. Each box's Validating handler sends its text to the
' matching layer object's Validate and writes back the returned text. OK and Back both call
' SetIndataParam, hide the form and set Status to eNext or ePrevious; otherwise Status keeps the
' eBreak set in Shown.
Imports System.ComponentModel

''' <summary>
''' Dialog for per-layer limits on up to ten top (Ok) and ten bottom (Uk) reinforcement layers.
''' Values live in cyraDex.Construction.AntalJarnPerLager; this form only shows and validates them.
''' </summary>
Public Class dlgAntalJarnPerLager
    ''' <summary>
    ''' Result the caller reads through Status after the form hides. It is reset to eBreak on every
    ''' Shown, so an earlier eNext or ePrevious never survives a reopening.
    ''' </summary>
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' One ToolTip instance serves all twenty boxes, and every box gets the same prompt text.
    ''' </summary>
    Dim ToolTipText As New ToolTip()
    ''' <summary>
    ''' Filled by cyraDex.Construction.Graphics.Create and plotted in the Paint handler.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)

    ''' <summary>
    ''' Steps run in this order: captions, then prompt text, then skriv, and m_Status last. Because
    ''' of that order, reopening the dialog refills the boxes from stored values and clears the
    ''' previous navigation result.
    ''' </summary>
    Private Sub dlgAntalJarnPerLager_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'Må vara shown för att skicka kommandon till btnBacka 
        Dim s As String = ""
        ' In wizard mode OK advances and Back is visible. Outside it Back is hidden, so ePrevious
        ' can only come from the button while clsfrm.Guiden is true.
        If clsfrm.Guiden Then
            Me.OKButton.Text = cyraDex.frm.OKButtonCaptionNasta()
            Me.btnBacka.Visible = True
        Else
            Me.OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
            Me.btnBacka.Visible = False
        End If
        ' The prompt's meaning depends on section type: a beam asks for a maximum bar count per
        ' layer, and any other type asks for a minimum spacing in mm. Every language other than En
        ' gets the Swedish text.
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            If clsSecType.beam() Then
                s = "Maxmimum number of reinforcement per layer"
            Else
                s = "Minimum spacing per layer [mm]"
            End If
        Else
            If clsSecType.beam() Then
                s = "Ange max antal järn per lager"
            Else
                s = "Ange min delning per lager [mm]"
            End If
        End If
        Label1.Text = s
        ' The label and all twenty tooltips share the string s, so one change of wording here
        ' reaches every box.
        ToolTipText.SetToolTip(Me.edtArmOkLager1, s)
        ToolTipText.SetToolTip(Me.edtArmOkLager2, s)
        ToolTipText.SetToolTip(Me.edtArmOkLager3, s)
        ToolTipText.SetToolTip(Me.edtArmOkLager4, s)
        ToolTipText.SetToolTip(Me.edtArmOkLager5, s)
        ToolTipText.SetToolTip(Me.edtArmOkLager6, s)
        ToolTipText.SetToolTip(Me.edtArmOkLager7, s)
        ToolTipText.SetToolTip(Me.edtArmOkLager8, s)
        ToolTipText.SetToolTip(Me.edtArmOkLager9, s)
        ToolTipText.SetToolTip(Me.edtArmOkLager10, s)
        ToolTipText.SetToolTip(Me.edtArmUkLager1, s)
        ToolTipText.SetToolTip(Me.edtArmUkLager2, s)
        ToolTipText.SetToolTip(Me.edtArmUkLager3, s)
        ToolTipText.SetToolTip(Me.edtArmUkLager4, s)
        ToolTipText.SetToolTip(Me.edtArmUkLager5, s)
        ToolTipText.SetToolTip(Me.edtArmUkLager6, s)
        ToolTipText.SetToolTip(Me.edtArmUkLager7, s)
        ToolTipText.SetToolTip(Me.edtArmUkLager8, s)
        ToolTipText.SetToolTip(Me.edtArmUkLager9, s)
        ToolTipText.SetToolTip(Me.edtArmUkLager10, s)
        ' skriv runs only after the prompt texts are set, and m_Status is reset after the boxes
        ' are filled.
        Call skriv()
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' SetIndataParam is called on the shared AntalJarnPerLager object before hiding. Back
        ' makes the same call, so both navigation directions leave the input in the same state.
        cyraDex.Construction.AntalJarnPerLager.SetIndataParam()

        ' Hide rather than Close keeps the instance alive, so the caller can still read Status and
        ' show the same form again.
        Me.Hide()
        m_Status = enumDialogStatus.eNext


    End Sub

    ''' <summary>
    ''' Same as OK except the result is ePrevious. The button is only visible in wizard mode.
    ''' </summary>
    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click

        cyraDex.Construction.AntalJarnPerLager.SetIndataParam()

        Me.Hide()
        m_Status = enumDialogStatus.ePrevious


    End Sub
    ''' <summary>
    ''' The caller checks this after the form hides to decide where to navigate. The setter lets the
    ''' caller preset a value, but Shown overwrites it with eBreak.
    ''' </summary>
    Public Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property
    ''' <summary>
    ''' Redraws the sketch first, then copies each layer's txt into its box. The boxes therefore
    ''' show the stored values, not text typed earlier and left unvalidated.
    ''' </summary>
    Private Sub skriv()
        DrawGraphics()

        With cyraDex.Construction.AntalJarnPerLager
            edtArmOkLager1.Text = .OkLager1.txt
            edtArmOkLager2.Text = .OkLager2.txt
            edtArmOkLager3.Text = .OkLager3.txt
            edtArmOkLager4.Text = .OkLager4.txt
            edtArmOkLager5.Text = .OkLager5.txt
            edtArmOkLager6.Text = .OkLager6.txt
            edtArmOkLager7.Text = .OkLager7.txt
            edtArmOkLager8.Text = .OkLager8.txt
            edtArmOkLager9.Text = .OkLager9.txt
            edtArmOkLager10.Text = .OkLager10.txt
            edtArmUkLager1.Text = .UkLager1.txt
            edtArmUkLager2.Text = .UkLager2.txt
            edtArmUkLager3.Text = .UkLager3.txt
            edtArmUkLager4.Text = .UkLager4.txt
            edtArmUkLager5.Text = .UkLager5.txt
            edtArmUkLager6.Text = .UkLager6.txt
            edtArmUkLager7.Text = .UkLager7.txt
            edtArmUkLager8.Text = .UkLager8.txt
            edtArmUkLager9.Text = .UkLager9.txt
            edtArmUkLager10.Text = .UkLager10.txt

        End With
    End Sub

    ''' <summary>
    ''' Clears to light gray, then plots each object in drawObjects. Until DrawGraphics has filled
    ''' the list, a paint shows only the gray background.
    ''' </summary>
    Private Sub pictGrafik_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint

        e.Graphics.Clear(Color.LightGray)

        ' Skissa alla objekt på ritytan
        For Each item As clsDrawObject In drawObjects
            item.Plot(e.Graphics, True, False)
        Next

    End Sub

    ''' <summary>
    ''' Diagram must be set to eSection before Create, because Create reads it while filling
    ''' drawObjects. Invalidate then queues a repaint so the Paint handler plots the new list.
    ''' </summary>
    Private Sub DrawGraphics()

        '    Detta är en rutin för att rita tvärsnittet

        ' ---- Skapa rätt objekt
        Dim width, height As Integer
        ' The picture box size is read only when this runs, and only skriv calls it. A later
        ' resize of Picture1 does not rebuild the objects at the new size.
        width = Picture1.Width
        height = Picture1.Height


        cyraDex.Construction.Graphics.Diagram = enumGraphics.eSection
        cyraDex.Construction.Graphics.Create(width, height, drawObjects, False)
        Picture1.Invalidate()

    End Sub

    ''' <summary>
    ''' Every Validating handler follows this pattern: pass the box text and e.Cancel to the
    ''' matching layer's Validate, then replace the box text with the returned string. If Validate
    ''' takes Cancel ByRef, VB copies the property back after the call, so a True result keeps focus
    ''' in the box.
    ''' </summary>
    Private Sub edtArmOkLager1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager1.Validating
        With cyraDex.Construction.AntalJarnPerLager.OkLager1
            edtArmOkLager1.Text = .Validate(edtArmOkLager1.Text, e.Cancel)
        End With
    End Sub
    ''' <summary>
    ''' The second top-layer box is checked only against OkLager2. Each box maps to exactly one
    ''' layer object of the same number.
    ''' </summary>
    Private Sub edtArmOkLager2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager2.Validating
        With cyraDex.Construction.AntalJarnPerLager.OkLager2
            edtArmOkLager2.Text = .Validate(edtArmOkLager2.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmOkLager3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager3.Validating
        With cyraDex.Construction.AntalJarnPerLager.OkLager3
            edtArmOkLager3.Text = .Validate(edtArmOkLager3.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmOkLager4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager4.Validating
        With cyraDex.Construction.AntalJarnPerLager.OkLager4
            edtArmOkLager4.Text = .Validate(edtArmOkLager4.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmOkLager5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager5.Validating
        With cyraDex.Construction.AntalJarnPerLager.OkLager5
            edtArmOkLager5.Text = .Validate(edtArmOkLager5.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmOkLager6_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager6.Validating
        With cyraDex.Construction.AntalJarnPerLager.OkLager6
            edtArmOkLager6.Text = .Validate(edtArmOkLager6.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmOkLager7_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager7.Validating
        With cyraDex.Construction.AntalJarnPerLager.OkLager7
            edtArmOkLager7.Text = .Validate(edtArmOkLager7.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmOkLager8_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager8.Validating
        With cyraDex.Construction.AntalJarnPerLager.OkLager8
            edtArmOkLager8.Text = .Validate(edtArmOkLager8.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmOkLager9_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager9.Validating
        With cyraDex.Construction.AntalJarnPerLager.OkLager9
            edtArmOkLager9.Text = .Validate(edtArmOkLager9.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmOkLager10_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmOkLager10.Validating
        With cyraDex.Construction.AntalJarnPerLager.OkLager10
            edtArmOkLager10.Text = .Validate(edtArmOkLager10.Text, e.Cancel)
        End With
    End Sub

    ''' <summary>
    ''' Bottom-layer handlers use the same pattern against UkLager1 to UkLager10. A rule for what
    ''' counts as a valid entry lives in the layer object's Validate, not in this form.
    ''' </summary>
    Private Sub edtArmUkLager1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager1.Validating
        With cyraDex.Construction.AntalJarnPerLager.UkLager1
            edtArmUkLager1.Text = .Validate(edtArmUkLager1.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmUkLager2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager2.Validating
        With cyraDex.Construction.AntalJarnPerLager.UkLager2
            edtArmUkLager2.Text = .Validate(edtArmUkLager2.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmUkLager3_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager3.Validating
        With cyraDex.Construction.AntalJarnPerLager.UkLager3
            edtArmUkLager3.Text = .Validate(edtArmUkLager3.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmUkLager4_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager4.Validating
        With cyraDex.Construction.AntalJarnPerLager.UkLager4
            edtArmUkLager4.Text = .Validate(edtArmUkLager4.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmUkLager5_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager5.Validating
        With cyraDex.Construction.AntalJarnPerLager.UkLager5
            edtArmUkLager5.Text = .Validate(edtArmUkLager5.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmUkLager6_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager6.Validating
        With cyraDex.Construction.AntalJarnPerLager.UkLager6
            edtArmUkLager6.Text = .Validate(edtArmUkLager6.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmUkLager7_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager7.Validating
        With cyraDex.Construction.AntalJarnPerLager.UkLager7
            edtArmUkLager7.Text = .Validate(edtArmUkLager7.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmUkLager8_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager8.Validating
        With cyraDex.Construction.AntalJarnPerLager.UkLager8
            edtArmUkLager8.Text = .Validate(edtArmUkLager8.Text, e.Cancel)
        End With
    End Sub
    Private Sub edtArmUkLager9_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager9.Validating
        With cyraDex.Construction.AntalJarnPerLager.UkLager9
            edtArmUkLager9.Text = .Validate(edtArmUkLager9.Text, e.Cancel)
        End With
    End Sub
    ''' <summary>
    ''' The last bottom-layer box works like the others. Adding a layer would need a new box,
    ''' handler, tooltip line and skriv line, because nothing here loops over the layers.
    ''' </summary>
    Private Sub edtArmUkLager10_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArmUkLager10.Validating
        With cyraDex.Construction.AntalJarnPerLager.UkLager10
            edtArmUkLager10.Text = .Validate(edtArmUkLager10.Text, e.Cancel)
        End With
    End Sub
End Class
