''' <summary>
''' A form for editing the cross-section measurements held in the clsTvarsnittMatt object assigned
''' through Matt, which must be set before the form loads. Load fills the type combo from
''' Matt.Lista, and Shown writes the current values into the fields with Skriv and builds the
''' drawing with DrawGraphics. Each text field's Validating handler passes the typed text to its
''' matching Matt member and shows the text that comes back, while choosing a type rewrites every
''' field and redraws. OK and Backa both call SetIndataParam, hide the form and record eNext or
''' ePrevious in Status.
''' </summary>
Public Class dlgTvarsnittSta
	Inherits System.Windows.Forms.Form
    Private _Matt As clsTvarsnittMatt
	Private m_Status As enumDialogStatus
	''' <summary>
	''' Filled by Matt.Graphics in DrawGraphics and only read by the Paint handler, so a repaint
	''' replays the stored objects without recomputing them.
	''' </summary>
	Private drawObjects As New List(Of clsDrawObject)

    ''' <summary>
    ''' Items are inserted in list order, so combo index i is list item i; cmbTvrTyp_Validating
    ''' relies on this when it copies SelectedIndex back to Matt.Lista.Index.
    ''' </summary>
    Private Sub dlgTvarsnittSta_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Dim i As Short
        For i = 0 To Matt.Lista.Antal - 1
			cmbTvrTyp.Items.Insert(i, Matt.Lista(i))
        Next
    End Sub

    Private Sub dlgTvarsnittSta_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
		cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Skriv()
		DrawGraphics()
        ' Status is set only after the fields and drawing are ready, so a form closed without OK
        ' or Backa still reports eBreak.
        m_Status = enumDialogStatus.eBreak
    End Sub

	''' <summary>
	''' Attached to Picture1 despite its name; the background is cleared first, then each stored
	''' object is plotted in list order, so later objects draw over earlier ones.
	''' </summary>
	Private Sub pictGrafik_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint
		e.Graphics.Clear(Color.LightGray)
		' Rita alla objekt i objektlistan
		For Each obj As clsDrawObject In drawObjects
			obj.Plot(e.Graphics, True, False)
		Next obj
	End Sub

	Private Sub DrawGraphics()
		' Graphics-metoden har pictureboxens dimensioner som indata
		Dim xmax As Integer = Picture1.Width
		Dim ymax As Integer = Picture1.Height

		' Cleared first so the list holds only the objects added by this call, not those from an
		' earlier type.
		drawObjects.Clear()
		Matt.Graphics(xmax, ymax, drawObjects)
		' Invalidate queues a repaint instead of drawing here, so the Paint handler does all the
		' plotting.
		Picture1.Invalidate() ' Anropar paint-eventet
	End Sub

	
	Property Matt() As clsTvarsnittMatt
		Get
			Return _Matt
		End Get
		Set(ByVal vMatt As clsTvarsnittMatt)
			_Matt = vMatt
		End Set
	End Property

    Private Sub cmbTvrTyp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbTvrTyp.Validating
		' Changing the type can change which om flags are set, so Skriv runs again to show or hide
		' fields and the drawing is rebuilt. Cancel is always False, so focus can always leave the
		' combo.
		Matt.Lista.Index = cmbTvrTyp.SelectedIndex
        e.Cancel = False
        Skriv()
		DrawGraphics()
    End Sub
    Private Sub edtEmodul_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEmodul.Validating
        ' Validate gets e.Cancel by reference and can set it to keep focus in the field. Emodul
        ' uses Validate and txt, while the size fields use Validatemm and txtmm.
        edtEmodul.Text = Matt.Emodul.Validate(edtEmodul.Text, e.Cancel)
    End Sub
    Private Sub edth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edth.Validating
        edth.Text = Matt.h.Validatemm(edth.Text, e.Cancel)
    End Sub
    Private Sub edtbw_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtbw.Validating
        edtbw.Text = Matt.bw.Validatemm(edtbw.Text, e.Cancel)
    End Sub
    Private Sub edtbfok_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtbfok.Validating
        edtbfok.Text = Matt.bfok.Validatemm(edtbfok.Text, e.Cancel)
    End Sub
    Private Sub edttfok_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttfok.Validating
        edttfok.Text = Matt.tfok.Validatemm(edttfok.Text, e.Cancel)
    End Sub
    Private Sub edttsok_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttsok.Validating
        edttsok.Text = Matt.tsok.Validatemm(edttsok.Text, e.Cancel)
    End Sub
    Private Sub edtbfuk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtbfuk.Validating
        edtbfuk.Text = Matt.bfuk.Validatemm(edtbfuk.Text, e.Cancel)
    End Sub
    Private Sub edttfuk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttfuk.Validating
        edttfuk.Text = Matt.tfuk.Validatemm(edttfuk.Text, e.Cancel)
    End Sub
    Private Sub edttsuk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edttsuk.Validating
        edttsuk.Text = Matt.tsuk.Validatemm(edttsuk.Text, e.Cancel)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Hide the dialog still visible to the user
        Matt.SetIndataParam()
        Me.Hide()
		m_Status = enumDialogStatus.eNext
	End Sub
	Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
		' Hide the dialog still visible to the user
		Matt.SetIndataParam()
        Me.Hide()
		m_Status = enumDialogStatus.ePrevious
	End Sub

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    ''' <summary>
    ''' Each om flag decides whether its field shows the member's text and can be edited. When the
    ''' flag is off the text is cleared; h is only disabled and stays visible, while the other
    ''' fields are also hidden.
    ''' </summary>
    Private Sub Skriv()
		cmbTvrTyp.Text = Matt.Lista.text
		edtEmodul.Text = Matt.Emodul.txt

        ' Flänsbredd och flänstjocklek och balkhöjd
		If Matt.omh Then
            edth.Text = Matt.h.txtmm
            edth.Enabled = True
        Else
            edth.Text = ""
            edth.Enabled = False
        End If
		
	If Matt.ombw Then
            edtbw.Text = Matt.bw.txtmm
            edtbw.Enabled = True
            edtbw.Visible = True
        Else
            edtbw.Text = ""
            edtbw.Enabled = False
            edtbw.Visible = False
        End If
        If Matt.ombfok Then
            edtbfok.Text = Matt.bfok.txtmm
            edtbfok.Enabled = True
            edtbfok.Visible = True
        Else
            edtbfok.Text = ""
            edtbfok.Enabled = False
            edtbfok.Visible = False
        End If
        If Matt.omtfok Then
            edttfok.Text = Matt.tfok.txtmm
            edttfok.Enabled = True
            edttfok.Visible = True
        Else
            edttfok.Text = ""
            edttfok.Enabled = False
            edttfok.Visible = False
        End If
        If Matt.omtsok Then
            edttsok.Text = Matt.tsok.txtmm
            edttsok.Enabled = True
            edttsok.Visible = True
        Else
            edttsok.Text = ""
            edttsok.Enabled = False
            edttsok.Visible = False
        End If
        If Matt.ombfuk Then
            edtbfuk.Text = Matt.bfuk.txtmm
            edtbfuk.Enabled = True
            edtbfuk.Visible = True
        Else
            edtbfuk.Text = ""
            edtbfuk.Enabled = False
            edtbfuk.Visible = False
        End If
        If Matt.omtfuk Then
            edttfuk.Text = Matt.tfuk.txtmm
            edttfuk.Enabled = True
            edttfuk.Visible = True
        Else
            edttfuk.Text = ""
            edttfuk.Enabled = False
            edttfuk.Visible = False
        End If
        If Matt.omtsuk Then
            edttsuk.Text = Matt.tsuk.txtmm
            edttsuk.Enabled = True
            edttsuk.Visible = True
        Else
            edttsuk.Text = ""
            edttsuk.Enabled = False
            edttsuk.Visible = False
        End If
		
		' The shared labels follow the field flags; a label paired with two fields stays visible
		' while either flag is on.
		If Matt.ombw Then
            lblbw.Visible = True
        Else
            lblbw.Visible = False
        End If
        ' For example, with ombfok False and ombfuk True, edtbfok is hidden but lblfb still shows
        ' for edtbfuk.
        If Matt.ombfok Or Matt.ombfuk Then
            lblfb.Visible = True
        Else
            lblfb.Visible = False
        End If
        If Matt.omtfok Or Matt.omtfuk Then
            lblft.Visible = True
        Else
            lblft.Visible = False
        End If
        If Matt.omtsok Or Matt.omtsuk Then
            lblts.Visible = True
        Else
            lblts.Visible = False
        End If
    End Sub
End Class
