' Lets the user pick a cross-section type and edit its dimensions in text boxes, keeping the
' shared Tvarsnitt object and a preview drawing in step. Load fills the combo box from
' Tvarsnitt.Lista, and Shown sets up the buttons and calls skriv to push the model into the
' controls. Each Validating handler passes its text to the matching dimension's Validatemm, writes
' back the returned text and rebuilds the preview. OK and Backa both call SetIndataParam and hide
' the dialog, and differ only in the status they expose through Status. Tvarsnitt must be assigned
' before Load runs.
Imports System.ComponentModel
Public Class dlgTvarsnitt
    ''' <summary>
    ''' Set to eBreak once the dialog is shown, and replaced only by the OK or Backa handlers, so
    ''' closing the dialog any other way leaves it at eBreak.
    ''' </summary>
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' Rebuilt by Graphics.Create in DrawGraphics and replayed by the Paint handler, so painting
    ''' never recalculates the shapes.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)

    Public Property Tvarsnitt() As clsSection

    Private Sub dlgTvarsnitt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Short
        cmbTvrTyp.Items.Clear()
        ' Items go in at the same index as in Lista, so the combo index equals the Lista index
        ' that cmbTvrTyp_Validating writes back. With Antal = 0 the loop runs from 0 to -1 and
        ' adds nothing.
        For i = 0 To CShort(Tvarsnitt.Lista.Antal - 1)
            cmbTvrTyp.Items.Insert(i, Tvarsnitt.Lista(i))
        Next
    End Sub

    Private Sub dlgTvarsnitt_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        skriv()
        ' Set after skriv, so the status is eBreak even if skriv triggers no further events.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub cmbTvrTyp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbTvrTyp.Validating
        ' Relies on the combo order matching Lista from Load. skriv then re-reads the model, so
        ' the fields that apply to the newly chosen type are shown and the others are hidden.
        Tvarsnitt.Lista.Index = cmbTvrTyp.SelectedIndex
        e.Cancel = False
        skriv()
    End Sub

    Private Sub pictGrafik_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint
        ' Each repaint starts from a cleared background and then plots every stored object.
        e.Graphics.Clear(Color.LightGray)
        For Each drawObject As clsDrawObject In drawObjects
            drawObject.Plot(e.Graphics, True, False)
        Next
    End Sub

    Private Sub DrawGraphics()
        Dim Width As Integer = Picture1.Width
        Dim Height As Integer = Picture1.Height
        ' The diagram kind is set before Create, so Create builds the section drawing sized to the
        ' picture box.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eSection
        cyraDex.Construction.Graphics.Create(Width, Height, drawObjects, False)
        ' Invalidate only queues a repaint, and the actual drawing happens in pictGrafik_Paint.
        Picture1.Invalidate()
    End Sub

    Private Sub edth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edth.Validating
        ' The text returned by Validatemm replaces what was typed, and e.Cancel is handed to it in
        ' the same call. The preview is rebuilt after every validation whatever the result. The
        ' seven handlers below follow the same pattern, each for its own dimension.
        edth.Text = Tvarsnitt.h.Validatemm(edth.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edtbw_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtbw.Validating
        edtbw.Text = Tvarsnitt.bw.Validatemm(edtbw.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edtbfok_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtbfok.Validating
        edtbfok.Text = Tvarsnitt.bfok.Validatemm(edtbfok.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edttfok_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttfok.Validating
        edttfok.Text = Tvarsnitt.tfok.Validatemm(edttfok.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edttsok_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttsok.Validating
        edttsok.Text = Tvarsnitt.tsok.Validatemm(edttsok.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edtbfuk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtbfuk.Validating
        edtbfuk.Text = Tvarsnitt.bfuk.Validatemm(edtbfuk.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edttfuk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttfuk.Validating
        edttfuk.Text = Tvarsnitt.tfuk.Validatemm(edttfuk.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edttsuk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttsuk.Validating
        edttsuk.Text = Tvarsnitt.tsuk.Validatemm(edttsuk.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Parameters are committed before hiding, and the same two steps run on Backa, so moving
        ' backwards also keeps the edits.
        Tvarsnitt.SetIndataParam()
        Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        Tvarsnitt.SetIndataParam()
        Hide()
        m_Status = enumDialogStatus.ePrevious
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
    ''' For each dimension, a true flag fills the box from txtmm and enables and shows it, and a
    ''' false flag clears, disables and hides it. edth is the exception: it is only disabled, never
    ''' hidden.
    ''' </summary>
    Private Sub skriv()
        cmbTvrTyp.Text = Tvarsnitt.Lista.text
        If Tvarsnitt.omh Then
            edth.Text = Tvarsnitt.h.txtmm
            edth.Enabled = True
        Else
            edth.Text = ""
            edth.Enabled = False

        End If
        If Tvarsnitt.ombw Then
            edtbw.Text = Tvarsnitt.bw.txtmm
            edtbw.Enabled = True
            edtbw.Visible = True
        Else
            edtbw.Text = ""
            edtbw.Enabled = False
            edtbw.Visible = False
        End If
        If Tvarsnitt.ombfok Then
            edtbfok.Text = Tvarsnitt.bfok.txtmm
            edtbfok.Enabled = True
            edtbfok.Visible = True
        Else
            edtbfok.Text = ""
            edtbfok.Enabled = False
            edtbfok.Visible = False
        End If
        If Tvarsnitt.omtfok Then
            edttfok.Text = Tvarsnitt.tfok.txtmm
            edttfok.Enabled = True
            edttfok.Visible = True
        Else
            edttfok.Text = ""
            edttfok.Enabled = False
            edttfok.Visible = False
        End If
        If Tvarsnitt.omtsok Then
            edttsok.Text = Tvarsnitt.tsok.txtmm
            edttsok.Enabled = True
            edttsok.Visible = True
            If Tvarsnitt.Typ = enumTvarSnittsTyper.ePlattbalk Then
                ' The caption of the shared lblts label depends on the section type, so one field
                ' serves two meanings.
                lblts.Text = "Livbredd"
            Else
                lblts.Text = "Snedmått"
            End If
        Else
            edttsok.Text = ""
            edttsok.Enabled = False
            edttsok.Visible = False
        End If
        If Tvarsnitt.ombfuk Then
            edtbfuk.Text = Tvarsnitt.bfuk.txtmm
            edtbfuk.Enabled = True
            edtbfuk.Visible = True
        Else
            edtbfuk.Text = ""
            edtbfuk.Enabled = False
            edtbfuk.Visible = False
        End If
        If Tvarsnitt.omtfuk Then
            edttfuk.Text = Tvarsnitt.tfuk.txtmm
            edttfuk.Enabled = True
            edttfuk.Visible = True
        Else
            edttfuk.Text = ""
            edttfuk.Enabled = False
            edttfuk.Visible = False
        End If
        If Tvarsnitt.omtsuk Then
            edttsuk.Text = Tvarsnitt.tsuk.txtmm
            edttsuk.Enabled = True
            edttsuk.Visible = True
        Else
            edttsuk.Text = ""
            edttsuk.Enabled = False
            edttsuk.Visible = False
        End If
        ' Each group label is visible whenever at least one of the fields it labels is shown, so
        ' both fields of a group must be off before the label hides.
        If Tvarsnitt.ombw Then
            lblbw.Visible = True
        Else
            lblbw.Visible = False
        End If
        If Tvarsnitt.ombfok Or Tvarsnitt.ombfuk Then
            lblfb.Visible = True
        Else
            lblfb.Visible = False
        End If
        If Tvarsnitt.omtfok Or Tvarsnitt.omtfuk Then
            lblft.Visible = True
        Else
            lblft.Visible = False
        End If
        If Tvarsnitt.omtsok Or Tvarsnitt.omtsuk Then
            lblts.Visible = True
        Else
            lblts.Visible = False
        End If
        ' Redrawn once after every field is updated, so the preview matches the values just
        ' written.
        DrawGraphics()
    End Sub

End Class
