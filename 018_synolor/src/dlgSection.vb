' Shows a form where the user picks a cross-section type from `Section.Lista` and edits its
' dimension fields, with a preview picture that is redrawn after each change. Load fills the type
' combo, and Shown wires up the OK and Back buttons. Then `skriv` shows only the fields the
' current type uses, fills them and draws the preview. Each field's Validating handler passes the
' text through the matching `Section` member's `Validatemm` and redraws. OK and Back store the
' input with `SetIndataParam`, hide the form and set `Status`, which the caller reads afterwards.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Public Class dlgSection


    ''' <summary>
    ''' Hantering av tvärsnitt
    ''' </summary>
  
    Private m_Status As enumDialogStatus

    ''' <summary>
    ''' Must be assigned before the form loads, because Load, Shown, `skriv` and every handler
    ''' dereference it with no check.
    ''' </summary>
    Property Section As clsSection

    ''' <summary>
    ''' Passed to the shared graphics `Create` call in `DrawGraphics` and kept here so the Paint
    ''' handler can draw it again on every repaint.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)

    Private Sub dlgSection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short

        cmbTvrTyp.Items.Clear()

        With Section.Lista
            For i = 0 To (.Antal - 1)
                ' Item i goes to position i, so a combo index equals a `Lista` index, which the
                ' type combo's Validating handler relies on.
                cmbTvrTyp.Items.Insert(i, CType(Section.Lista.Item(i), Object))
            Next
        End With

    End Sub

    Private Sub dlgTvarsnitt_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        basCyraDex.cyraDex.frm.SetOkAndBackaButton(Me.OKButton, Me.btnBacka, Nothing)
        skriv()
        ' Set after `skriv`, so the status stays `eBreak` unless OK or Back later changes it.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub cmbTvrTyp_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbTvrTyp.Validating

        ' `SelectedIndex` is copied straight into `Lista.Index` and is -1 when no item is
        ' selected.
        Section.Lista.Index = cmbTvrTyp.SelectedIndex
        ' Forced false so focus can always leave the combo, and `skriv` then rebuilds the fields
        ' for the newly chosen type.
        e.Cancel = False

        skriv()

    End Sub

    Private Sub pictGrafik_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint

        ' Each paint clears the picture and draws every stored object, so an empty list gives a
        ' plain gray picture.
        e.Graphics.Clear(Color.LightGray)

        For Each vDrawObject As clsDrawObject In Me.drawObjects
            vDrawObject.Plot(e.Graphics, True, False)
        Next

    End Sub
    Private Sub DrawGraphics()

        Dim lPictHeight As Integer
        Dim lPictWidth As Integer

        lPictWidth = Me.Picture1.Width
        lPictHeight = Me.Picture1.Height


        ' The diagram kind is set on the shared construction graphics before `Create` runs, with
        ' the picture box's current pixel size.
        basCyraDex.cyraDex.Construction.Graphics.Diagram = enumGraphics.eSection
        basCyraDex.cyraDex.Construction.Graphics.Create(lPictWidth, lPictHeight, Me.drawObjects, False)


        ' Draw Graphics
        Me.Picture1.Invalidate()

    End Sub

    Private Sub edth_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edth.Validating

        ' `Validatemm` returns the text to show and may set `e.Cancel`, and the redraw below runs
        ' whether or not it cancels; the handlers below for the other dimension fields follow this
        ' same pattern with their own `Section` member.
        edth.Text = Section.h.Validatemm(edth.Text, e.Cancel)

        ' Draw Graphics
        DrawGraphics()

    End Sub

    Private Sub edtbw_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtbw.Validating

        edtbw.Text = Section.bw.Validatemm(edtbw.Text, e.Cancel)

        ' Draw Graphics
        DrawGraphics()

    End Sub

    Private Sub edtbfok_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtbfok.Validating

        edtbfok.Text = Section.bfok.Validatemm(edtbfok.Text, e.Cancel)

        ' Draw Graphics
        DrawGraphics()

    End Sub


    Private Sub edttfok_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttfok.Validating

        edttfok.Text = Section.tfok.Validatemm(edttfok.Text, e.Cancel)

        ' Draw Graphics
        DrawGraphics()

    End Sub


    Private Sub edttsok_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttsok.Validating

        edttsok.Text = Section.tsok.Validatemm(edttsok.Text, e.Cancel)

        ' Draw Graphics
        DrawGraphics()

    End Sub


    Private Sub edtbfuk_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtbfuk.Validating

        edtbfuk.Text = Section.bfuk.Validatemm(edtbfuk.Text, e.Cancel)

        ' Draw Graphics
        DrawGraphics()

    End Sub

    Private Sub edttfuk_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttfuk.Validating

        edttfuk.Text = Section.tfuk.Validatemm(edttfuk.Text, e.Cancel)


        ' Draw Graphics
        DrawGraphics()

    End Sub


    Private Sub edttsuk_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttsuk.Validating

        edttsuk.Text = Section.tsuk.Validatemm(edttsuk.Text, e.Cancel)

        ' Draw Graphics
        DrawGraphics()

    End Sub


    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' Input is stored before the form hides, so the caller sees updated values once it reads
        ' `Status`.
        Section.SetIndataParam()

        ' Hide rather than Close keeps the form and its `Section` available to be shown again.
        Me.Hide()

       
        ' Nästa
        m_Status = enumDialogStatus.eNext

    End Sub

    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click

        ' Same as OK except the resulting status is `ePrevious`.
        Section.SetIndataParam()

        Me.Hide()
       
        m_Status = enumDialogStatus.ePrevious

    End Sub

    Public Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property


    Private Sub skriv()

        ' Each block below asks `Section` whether the current type uses a field, then shows its mm
        ' text or blanks it; `edth` is only disabled when unused, while the others are also
        ' hidden.
        cmbTvrTyp.Text = Section.Lista.text


        If Section.omh() Then
            edth.Text = Section.h.txtmm
            edth.Enabled = True
        Else
            edth.Text = ""
            edth.Enabled = False
        End If

        If Section.ombw() Then
            edtbw.Text = Section.bw.txtmm
            edtbw.Enabled = True
            edtbw.Visible = True
        Else
            edtbw.Text = ""
            edtbw.Enabled = False
            edtbw.Visible = False
        End If

        If Section.ombfok() Then
            edtbfok.Text = Section.bfok.txtmm
            edtbfok.Enabled = True
            edtbfok.Visible = True
        Else
            edtbfok.Text = ""
            edtbfok.Enabled = False
            edtbfok.Visible = False
        End If

        If Section.omtfok() Then
            edttfok.Text = Section.tfok.txtmm
            edttfok.Enabled = True
            edttfok.Visible = True
        Else
            edttfok.Text = ""
            edttfok.Enabled = False
            edttfok.Visible = False
        End If

        If Section.omtsok() Then
            edttsok.Text = Section.tsok.txtmm
            edttsok.Enabled = True
            edttsok.Visible = True
            ' The label text is chosen only when `tsok` is used, and its visibility is decided
            ' further down.
            If Section.Typ = enumTvarSnittsTyper.ePlattbalk Then
                lblts.Text = "Livbredd"
            Else
                lblts.Text = "Snedmått"
            End If
        Else
            edttsok.Text = ""
            edttsok.Enabled = False
            edttsok.Visible = False
        End If

        If Section.ombfuk() Then
            edtbfuk.Text = Section.bfuk.txtmm
            edtbfuk.Enabled = True
            edtbfuk.Visible = True
        Else
            edtbfuk.Text = ""
            edtbfuk.Enabled = False
            edtbfuk.Visible = False
        End If

        If Section.omtfuk() Then
            edttfuk.Text = Section.tfuk.txtmm
            edttfuk.Enabled = True
            edttfuk.Visible = True
        Else
            edttfuk.Text = ""
            edttfuk.Enabled = False
            edttfuk.Visible = False
        End If

        If Section.omtsuk() Then
            edttsuk.Text = Section.tsuk.txtmm
            edttsuk.Enabled = True
            edttsuk.Visible = True
        Else
            edttsuk.Text = ""
            edttsuk.Enabled = False
            edttsuk.Visible = False
        End If

        If Section.ombw() Then
            lblbw.Visible = True
        Else
            lblbw.Visible = False
        End If

        ' Shared labels are shown if either of the pair uses them, for example `ombfok` false and
        ' `ombfuk` true still shows `lblfb`.
        If Section.ombfok Or Section.ombfuk Then
            lblfb.Visible = True
        Else
            lblfb.Visible = False
        End If

        If Section.omtfok() Or Section.omtfuk() Then
            lblft.Visible = True
        Else
            lblft.Visible = False
        End If

        If Section.omtsok() Or Section.omtsuk() Then
            lblts.Visible = True
        Else
            lblts.Visible = False
        End If

        ' Redrawn last so the preview matches the type and values just written into the fields.
        DrawGraphics()

    End Sub

End Class
