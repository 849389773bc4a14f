' A dialog that lets the user choose a cross-section type from the list held by matt and edit that
' section's dimensions, with a section diagram that is redrawn after each edit. Load fills the
' combo box from matt.Lista. Shown loads the input parameters, writes the fields through Skriv and
' sets Status to eBreak. Each Validating handler passes the box text through one of matt's
' validators, writes the returned text back and redraws. OK and Backa both save the parameters,
' hide the dialog and set Status, which the caller reads. matt must be assigned before the form
' loads.
Imports System.ComponentModel

Public Class dlgTvarsnittSta
    ''' <summary>
    ''' DrawGraphics fills this list through Create, and the Paint handler plots it.
    ''' </summary>
    Dim drawObjects As New List(Of clsDrawObject)
    ''' <summary>
    ''' Stays eBreak from Shown onward unless the OK or Backa button replaces it.
    ''' </summary>
    Private m_Status As enumDialogStatus

    Public Sub New()
        ' Detta anrop erfordras av designern.
        InitializeComponent()
    End Sub


    Public Property matt As clsTvarsnittMatt

    Private Sub dlgTvarsnittSta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbTvrTyp.Items.Clear()
        Dim i As Integer
        ' Each item is inserted at the same index it has in matt.Lista, so cmbTvrTyp.SelectedIndex
        ' can be copied straight into Lista.Index.
        For i = 0 To matt.Lista.Antal - 1
            cmbTvrTyp.Items.Insert(i, matt.Lista(i))
        Next
    End Sub

    Private Sub dlgTvarsnittSta_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The parameters are loaded before Skriv so that the fields show the current values.
        matt.GetIndataParam()
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Skriv()
        ' This is set last, so a dialog closed without OK or Backa reports eBreak.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub cmbTvrTyp_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbTvrTyp.Validating
        matt.Lista.Index = cmbTvrTyp.SelectedIndex
        ' Leaving the combo box is never cancelled. Skriv then decides again which dimension
        ' fields apply to the new type and redraws.
        e.Cancel = False
        Skriv()
    End Sub

    ''' <summary>
    ''' This is wired to Picture1 despite its name. Objects are plotted in list order on a light
    ''' gray background, so later objects are drawn over earlier ones.
    ''' </summary>
    Private Sub pictGrafik_Paint(sender As Object, e As PaintEventArgs) Handles Picture1.Paint
        e.Graphics.Clear(System.Drawing.Color.LightGray)
        For Each drawObject As clsDrawObject In drawObjects
            drawObject.Plot(e.Graphics, True, False)
        Next
    End Sub

    Private Sub DrawGraphics()
        Dim W, H As Integer
        W = Picture1.Width
        H = Picture1.Height
        ' The diagram kind is set before Create is called with the picture size and the shared
        ' list.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eSection
        cyraDex.Construction.Graphics.Create(W, H, drawObjects, False)
        ' Invalidate makes Picture1 repaint, which runs the Paint handler over the rebuilt list.
        Picture1.Invalidate()
    End Sub

    Private Sub edtEmodul_Validating(sender As Object, e As CancelEventArgs) Handles edtEmodul.Validating
        ' The modulus field uses Validate, while the dimension fields use Validatemm. The returned
        ' text replaces the box text, and the redraw runs whether or not e.Cancel was set.
        edtEmodul.Text = matt.Emodul.Validate(edtEmodul.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edth_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edth.Validating
        edth.Text = matt.h.Validatemm(edth.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edtbw_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtbw.Validating
        edtbw.Text = matt.bw.Validatemm(edtbw.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edtbfok_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtbfok.Validating
        edtbfok.Text = matt.bfok.Validatemm(edtbfok.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edttfok_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edttfok.Validating
        edttfok.Text = matt.tfok.Validatemm(edttfok.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edttsok_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edttsok.Validating
        edttsok.Text = matt.tsok.Validatemm(edttsok.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edtbfuk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtbfuk.Validating
        edtbfuk.Text = matt.bfuk.Validatemm(edtbfuk.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edttfuk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edttfuk.Validating
        edttfuk.Text = matt.tfuk.Validatemm(edttfuk.Text, e.Cancel)
        DrawGraphics()
    End Sub

    Private Sub edttsuk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edttsuk.Validating
        edttsuk.Text = matt.tsuk.Validatemm(edttsuk.Text, e.Cancel)
        DrawGraphics()
    End Sub


    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' Both buttons save the parameters before hiding. They differ only in the status they
        ' leave.
        matt.SetIndataParam()
        ' Hiding keeps the instance alive, so the caller can still read Status afterwards.
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(sender As Object, e As EventArgs) Handles btnBacka.Click
        matt.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Public Property Status As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    ''' <summary>
    ''' For each dimension, a flag on matt decides whether its box shows the stored value or is
    ''' blanked. Height is only disabled when it does not apply. The other boxes are also hidden.
    ''' </summary>
    Private Sub Skriv()
        'Typ av tvärsnitt
        cmbTvrTyp.Text = matt.Lista.text
        edtEmodul.Text = matt.Emodul.txt
        'Balkhöjd
        If matt.omh() Then
            edth.Text = matt.h.txtmm
            edth.Enabled = True
        Else
            edth.Text = ""
            edth.Enabled = False
        End If

        'Livbredd
        If matt.ombw Then
            edtbw.Text = matt.bw.txtmm
            edtbw.Enabled = True
            edtbw.Visible = True
        Else
            edtbw.Text = ""
            edtbw.Enabled = False
            edtbw.Visible = False
        End If

        'flängbredd  okflänsände
        If matt.ombfok Then
            edtbfok.Text = matt.bfok.txtmm
            edtbfok.Enabled = True
            edtbfok.Visible = True
        Else
            edtbfok.Text = ""
            edtbfok.Enabled = False
            edtbfok.Visible = False
        End If

        'flänstjocklek  okflänsände
        If matt.omtfok Then
            edttfok.Text = matt.tfok.txtmm
            edttfok.Enabled = True
            edttfok.Visible = True
        Else
            edttfok.Text = ""
            edttfok.Enabled = False
            edttfok.Visible = False
        End If

        'snedning  okflänsände
        If matt.omtsok Then
            edttsok.Text = matt.tsok.txtmm
            edttsok.Enabled = True
            edttsok.Visible = True
        Else
            edttsok.Text = ""
            edttsok.Enabled = False
            edttsok.Visible = False
        End If


        'flängbredd  undre flänsände
        If matt.ombfuk Then
            edtbfuk.Text = matt.bfuk.txtmm
            edtbfuk.Enabled = True
            edtbfuk.Visible = True
        Else
            edtbfuk.Text = ""
            edtbfuk.Enabled = False
            edtbfuk.Visible = False
        End If
        'flänstjocklek  undre flänsände
        If matt.omtfuk Then
            edttfuk.Text = matt.tfuk.txtmm
            edttfuk.Enabled = True
            edttfuk.Visible = True
        Else
            edttfuk.Text = ""
            edttfuk.Enabled = False
            edttfuk.Visible = False
        End If

        'snedning  undre flänsände
        If matt.omtsuk Then
            edttsuk.Text = matt.tsuk.txtmm
            edttsuk.Enabled = True
            edttsuk.Visible = True
        Else
            edttsuk.Text = ""
            edttsuk.Enabled = False
            edttsuk.Visible = False
        End If

        If matt.ombw Then
            lblbw.Visible = True
        Else : lblbw.Visible = False
        End If

        ' The shared labels cover an upper and a lower field. For example, ombfok False with
        ' ombfuk True still shows lblfb.
        If matt.ombfok Or matt.ombfuk Then
            lblfb.Visible = True
        Else
            lblfb.Visible = False
        End If

        If matt.omtfok Or matt.omtfuk Then
            lblft.Visible = True
        Else
            lblft.Visible = False
        End If

        If matt.omtsok Or matt.omtsuk Then
            lblts.Visible = True
        Else
            lblts.Visible = False
        End If
        ' The diagram is redrawn on every write so it always matches the chosen type and values.
        DrawGraphics()
    End Sub
End Class
