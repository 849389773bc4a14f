<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSection
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.btnBacka = New System.Windows.Forms.Button
		Me.Picture1 = New System.Windows.Forms.PictureBox
		Me.edttsuk = New System.Windows.Forms.TextBox
		Me.edttsok = New System.Windows.Forms.TextBox
		Me.edttfuk = New System.Windows.Forms.TextBox
		Me.edtbfuk = New System.Windows.Forms.TextBox
		Me.edttfok = New System.Windows.Forms.TextBox
		Me.edtbfok = New System.Windows.Forms.TextBox
		Me.edtbw = New System.Windows.Forms.TextBox
		Me.edth = New System.Windows.Forms.TextBox
		Me.cmbTvrTyp = New System.Windows.Forms.ComboBox
		Me.OKButton = New System.Windows.Forms.Button
		Me.lblTvrTyp = New System.Windows.Forms.Label
		Me.Enhet_0 = New System.Windows.Forms.Label
		Me.Enhet_1 = New System.Windows.Forms.Label
		Me.lblts = New System.Windows.Forms.Label
		Me.lblft = New System.Windows.Forms.Label
		Me.lblfb = New System.Windows.Forms.Label
		Me.lblbw = New System.Windows.Forms.Label
		Me.lblh = New System.Windows.Forms.Label
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'btnBacka
		'
		Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
		Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnBacka.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.btnBacka.Location = New System.Drawing.Point(250, 221)
		Me.btnBacka.Name = "btnBacka"
		Me.btnBacka.Size = New System.Drawing.Size(84, 24)
		Me.btnBacka.TabIndex = 29
		Me.btnBacka.Text = "< &Föregående"
		Me.btnBacka.UseVisualStyleBackColor = True
		'
		'Picture1
		'
		Me.Picture1.BackColor = System.Drawing.SystemColors.Control
		Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Picture1.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Picture1.Location = New System.Drawing.Point(222, 18)
		Me.Picture1.Name = "Picture1"
		Me.Picture1.Size = New System.Drawing.Size(202, 197)
		Me.Picture1.TabIndex = 38
		Me.Picture1.TabStop = False
		'
		'edttsuk
		'
		Me.edttsuk.BackColor = System.Drawing.SystemColors.Window
		Me.edttsuk.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edttsuk.Location = New System.Drawing.Point(155, 185)
		Me.edttsuk.Name = "edttsuk"
		Me.edttsuk.Size = New System.Drawing.Size(46, 20)
		Me.edttsuk.TabIndex = 28
		Me.edttsuk.Text = "Text1"
		Me.edttsuk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edttsok
		'
		Me.edttsok.BackColor = System.Drawing.SystemColors.Window
		Me.edttsok.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edttsok.Location = New System.Drawing.Point(98, 185)
		Me.edttsok.Name = "edttsok"
		Me.edttsok.Size = New System.Drawing.Size(46, 20)
		Me.edttsok.TabIndex = 27
		Me.edttsok.Text = "Text1"
		Me.edttsok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edttfuk
		'
		Me.edttfuk.BackColor = System.Drawing.SystemColors.Window
		Me.edttfuk.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edttfuk.Location = New System.Drawing.Point(155, 161)
		Me.edttfuk.Name = "edttfuk"
		Me.edttfuk.Size = New System.Drawing.Size(46, 20)
		Me.edttfuk.TabIndex = 26
		Me.edttfuk.Text = "Text1"
		Me.edttfuk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtbfuk
		'
		Me.edtbfuk.BackColor = System.Drawing.SystemColors.Window
		Me.edtbfuk.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtbfuk.Location = New System.Drawing.Point(155, 137)
		Me.edtbfuk.Name = "edtbfuk"
		Me.edtbfuk.Size = New System.Drawing.Size(46, 20)
		Me.edtbfuk.TabIndex = 24
		Me.edtbfuk.Text = "Text1"
		Me.edtbfuk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edttfok
		'
		Me.edttfok.BackColor = System.Drawing.SystemColors.Window
		Me.edttfok.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edttfok.Location = New System.Drawing.Point(98, 161)
		Me.edttfok.Name = "edttfok"
		Me.edttfok.Size = New System.Drawing.Size(46, 20)
		Me.edttfok.TabIndex = 25
		Me.edttfok.Text = "Text1"
		Me.edttfok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtbfok
		'
		Me.edtbfok.BackColor = System.Drawing.SystemColors.Window
		Me.edtbfok.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtbfok.Location = New System.Drawing.Point(98, 137)
		Me.edtbfok.Name = "edtbfok"
		Me.edtbfok.Size = New System.Drawing.Size(46, 20)
		Me.edtbfok.TabIndex = 23
		Me.edtbfok.Text = "Text1"
		Me.edtbfok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtbw
		'
		Me.edtbw.BackColor = System.Drawing.SystemColors.Window
		Me.edtbw.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtbw.Location = New System.Drawing.Point(98, 72)
		Me.edtbw.Name = "edtbw"
		Me.edtbw.Size = New System.Drawing.Size(46, 20)
		Me.edtbw.TabIndex = 22
		Me.edtbw.Text = "Text1"
		Me.edtbw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edth
		'
		Me.edth.BackColor = System.Drawing.SystemColors.Window
		Me.edth.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edth.Location = New System.Drawing.Point(98, 48)
		Me.edth.Name = "edth"
		Me.edth.Size = New System.Drawing.Size(46, 20)
		Me.edth.TabIndex = 21
		Me.edth.Text = "Text1"
		Me.edth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'cmbTvrTyp
		'
		Me.cmbTvrTyp.BackColor = System.Drawing.SystemColors.Window
		Me.cmbTvrTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbTvrTyp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbTvrTyp.Location = New System.Drawing.Point(98, 15)
		Me.cmbTvrTyp.Name = "cmbTvrTyp"
		Me.cmbTvrTyp.Size = New System.Drawing.Size(118, 21)
		Me.cmbTvrTyp.TabIndex = 20
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.OKButton.Location = New System.Drawing.Point(340, 221)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.Size = New System.Drawing.Size(84, 24)
		Me.OKButton.TabIndex = 19
		Me.OKButton.Text = "&Nästa >"
		Me.OKButton.UseVisualStyleBackColor = True
		'
		'lblTvrTyp
		'
		Me.lblTvrTyp.AutoSize = True
		Me.lblTvrTyp.BackColor = System.Drawing.SystemColors.Control
		Me.lblTvrTyp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblTvrTyp.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblTvrTyp.Location = New System.Drawing.Point(12, 18)
		Me.lblTvrTyp.Name = "lblTvrTyp"
		Me.lblTvrTyp.Size = New System.Drawing.Size(67, 13)
		Me.lblTvrTyp.TabIndex = 37
		Me.lblTvrTyp.Text = "Tvärsnittstyp"
		'
		'Enhet_0
		'
		Me.Enhet_0.AutoSize = True
		Me.Enhet_0.BackColor = System.Drawing.SystemColors.Control
		Me.Enhet_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Enhet_0.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Enhet_0.Location = New System.Drawing.Point(160, 112)
		Me.Enhet_0.Name = "Enhet_0"
		Me.Enhet_0.Size = New System.Drawing.Size(19, 13)
		Me.Enhet_0.TabIndex = 36
		Me.Enhet_0.Text = "uk"
		Me.Enhet_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'Enhet_1
		'
		Me.Enhet_1.AutoSize = True
		Me.Enhet_1.BackColor = System.Drawing.SystemColors.Control
		Me.Enhet_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Enhet_1.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.Enhet_1.Location = New System.Drawing.Point(95, 112)
		Me.Enhet_1.Name = "Enhet_1"
		Me.Enhet_1.Size = New System.Drawing.Size(19, 13)
		Me.Enhet_1.TabIndex = 35
		Me.Enhet_1.Text = "ök"
		Me.Enhet_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lblts
		'
		Me.lblts.AutoSize = True
		Me.lblts.BackColor = System.Drawing.SystemColors.Control
		Me.lblts.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblts.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblts.Location = New System.Drawing.Point(12, 188)
		Me.lblts.Name = "lblts"
		Me.lblts.Size = New System.Drawing.Size(55, 13)
		Me.lblts.TabIndex = 34
		Me.lblts.Text = "Snedmått "
		'
		'lblft
		'
		Me.lblft.AutoSize = True
		Me.lblft.BackColor = System.Drawing.SystemColors.Control
		Me.lblft.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblft.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblft.Location = New System.Drawing.Point(12, 164)
		Me.lblft.Name = "lblft"
		Me.lblft.Size = New System.Drawing.Size(72, 13)
		Me.lblft.TabIndex = 33
		Me.lblft.Text = "Flänstjocklek "
		'
		'lblfb
		'
		Me.lblfb.AutoSize = True
		Me.lblfb.BackColor = System.Drawing.SystemColors.Control
		Me.lblfb.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblfb.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblfb.Location = New System.Drawing.Point(12, 140)
		Me.lblfb.Name = "lblfb"
		Me.lblfb.Size = New System.Drawing.Size(59, 13)
		Me.lblfb.TabIndex = 32
		Me.lblfb.Text = "Flänsbredd"
		'
		'lblbw
		'
		Me.lblbw.AutoSize = True
		Me.lblbw.BackColor = System.Drawing.SystemColors.Control
		Me.lblbw.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblbw.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblbw.Location = New System.Drawing.Point(12, 75)
		Me.lblbw.Name = "lblbw"
		Me.lblbw.Size = New System.Drawing.Size(48, 13)
		Me.lblbw.TabIndex = 31
		Me.lblbw.Text = "Livbredd"
		'
		'lblh
		'
		Me.lblh.AutoSize = True
		Me.lblh.BackColor = System.Drawing.SystemColors.Control
		Me.lblh.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblh.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.lblh.Location = New System.Drawing.Point(12, 51)
		Me.lblh.Name = "lblh"
		Me.lblh.Size = New System.Drawing.Size(48, 13)
		Me.lblh.TabIndex = 30
		Me.lblh.Text = "Balkhöjd"
		'
		'dlgSection
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(436, 257)
		Me.Controls.Add(Me.btnBacka)
		Me.Controls.Add(Me.Picture1)
		Me.Controls.Add(Me.edttsuk)
		Me.Controls.Add(Me.edttsok)
		Me.Controls.Add(Me.edttfuk)
		Me.Controls.Add(Me.edtbfuk)
		Me.Controls.Add(Me.edttfok)
		Me.Controls.Add(Me.edtbfok)
		Me.Controls.Add(Me.edtbw)
		Me.Controls.Add(Me.edth)
		Me.Controls.Add(Me.cmbTvrTyp)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.lblTvrTyp)
		Me.Controls.Add(Me.Enhet_0)
		Me.Controls.Add(Me.Enhet_1)
		Me.Controls.Add(Me.lblts)
		Me.Controls.Add(Me.lblft)
		Me.Controls.Add(Me.lblfb)
		Me.Controls.Add(Me.lblbw)
		Me.Controls.Add(Me.lblh)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dlgSection"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Tvärsnitt"
		CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents edttsuk As System.Windows.Forms.TextBox
    Friend WithEvents edttsok As System.Windows.Forms.TextBox
    Friend WithEvents edttfuk As System.Windows.Forms.TextBox
    Friend WithEvents edtbfuk As System.Windows.Forms.TextBox
    Friend WithEvents edttfok As System.Windows.Forms.TextBox
    Friend WithEvents edtbfok As System.Windows.Forms.TextBox
    Friend WithEvents edtbw As System.Windows.Forms.TextBox
    Friend WithEvents edth As System.Windows.Forms.TextBox
    Friend WithEvents cmbTvrTyp As System.Windows.Forms.ComboBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents lblTvrTyp As System.Windows.Forms.Label
    Friend WithEvents Enhet_0 As System.Windows.Forms.Label
    Friend WithEvents Enhet_1 As System.Windows.Forms.Label
    Friend WithEvents lblts As System.Windows.Forms.Label
    Friend WithEvents lblft As System.Windows.Forms.Label
    Friend WithEvents lblfb As System.Windows.Forms.Label
    Friend WithEvents lblbw As System.Windows.Forms.Label
    Friend WithEvents lblh As System.Windows.Forms.Label
#End Region 
End Class
