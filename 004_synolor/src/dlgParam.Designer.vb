<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgParam
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
        InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
    End Sub
	'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	Friend WithEvents frameTeta As System.Windows.Forms.GroupBox
    Friend WithEvents edtTeta As System.Windows.Forms.TextBox
	Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
	Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents edtd As System.Windows.Forms.TextBox
	Friend WithEvents edtAs0 As System.Windows.Forms.TextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents edtKi As System.Windows.Forms.TextBox
	Friend WithEvents edtBeta As System.Windows.Forms.TextBox
	Friend WithEvents edtAlpha As System.Windows.Forms.TextBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtSmd As System.Windows.Forms.TextBox
    Friend WithEvents edtSnd As System.Windows.Forms.TextBox
    Friend WithEvents edtSvd As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgParam))
		Me.frameTeta = New System.Windows.Forms.GroupBox()
		Me.edtTeta = New System.Windows.Forms.TextBox()
		Me.Label15 = New System.Windows.Forms.Label()
		Me.Label14 = New System.Windows.Forms.Label()
		Me.OKButton = New System.Windows.Forms.Button()
		Me.btnBacka = New System.Windows.Forms.Button()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.edtd = New System.Windows.Forms.TextBox()
		Me.edtAs0 = New System.Windows.Forms.TextBox()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.edtKi = New System.Windows.Forms.TextBox()
		Me.edtBeta = New System.Windows.Forms.TextBox()
		Me.edtAlpha = New System.Windows.Forms.TextBox()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.edtSmd = New System.Windows.Forms.TextBox()
		Me.edtSnd = New System.Windows.Forms.TextBox()
		Me.edtSvd = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.frameTeta.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'frameTeta
		'
		Me.frameTeta.BackColor = System.Drawing.SystemColors.Control
		Me.frameTeta.Controls.Add(Me.edtTeta)
		Me.frameTeta.Controls.Add(Me.Label15)
		Me.frameTeta.Controls.Add(Me.Label14)
		Me.frameTeta.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameTeta.Location = New System.Drawing.Point(279, 92)
		Me.frameTeta.Name = "frameTeta"
		Me.frameTeta.Size = New System.Drawing.Size(140, 48)
		Me.frameTeta.TabIndex = 9
		Me.frameTeta.TabStop = False
		Me.frameTeta.Text = "Trycksträvans lutning"
		'
		'edtTeta
		'
		Me.edtTeta.BackColor = System.Drawing.SystemColors.Window
		Me.edtTeta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtTeta.Location = New System.Drawing.Point(37, 19)
		Me.edtTeta.Name = "edtTeta"
		Me.edtTeta.Size = New System.Drawing.Size(41, 20)
		Me.edtTeta.TabIndex = 9
		Me.edtTeta.Text = "Text1"
		Me.edtTeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(84, 22)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(37, 13)
		Me.Label15.TabIndex = 27
		Me.Label15.Text = "grader"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(6, 22)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(13, 13)
		Me.Label14.TabIndex = 26
		Me.Label14.Text = "θ"
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(338, 148)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.Size = New System.Drawing.Size(84, 24)
		Me.OKButton.TabIndex = 0
		Me.OKButton.Text = "&Nästa >"
		Me.OKButton.UseVisualStyleBackColor = True
		'
		'btnBacka
		'
		Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
		Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnBacka.Location = New System.Drawing.Point(248, 148)
		Me.btnBacka.Name = "btnBacka"
		Me.btnBacka.Size = New System.Drawing.Size(84, 24)
		Me.btnBacka.TabIndex = 23
		Me.btnBacka.Text = "< &Föregående"
		Me.btnBacka.UseVisualStyleBackColor = True
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.edtd)
		Me.Frame3.Controls.Add(Me.edtAs0)
		Me.Frame3.Controls.Add(Me.Label10)
		Me.Frame3.Controls.Add(Me.Label9)
		Me.Frame3.Controls.Add(Me.Label8)
		Me.Frame3.Controls.Add(Me.Label7)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(279, 12)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(140, 74)
		Me.Frame3.TabIndex = 7
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Längsarmering"
		'
		'edtd
		'
		Me.edtd.BackColor = System.Drawing.SystemColors.Window
		Me.edtd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtd.Location = New System.Drawing.Point(37, 45)
		Me.edtd.Name = "edtd"
		Me.edtd.Size = New System.Drawing.Size(59, 20)
		Me.edtd.TabIndex = 8
		Me.edtd.Text = "Text8"
		Me.edtd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtAs0
		'
		Me.edtAs0.BackColor = System.Drawing.SystemColors.Window
		Me.edtAs0.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtAs0.Location = New System.Drawing.Point(37, 19)
		Me.edtAs0.Name = "edtAs0"
		Me.edtAs0.Size = New System.Drawing.Size(59, 20)
		Me.edtAs0.TabIndex = 7
		Me.edtAs0.Text = "Text7"
		Me.edtAs0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(102, 48)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(23, 13)
		Me.Label10.TabIndex = 20
		Me.Label10.Text = "mm"
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(102, 22)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(26, 13)
		Me.Label9.TabIndex = 19
		Me.Label9.Text = "mm²"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(6, 48)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(13, 13)
		Me.Label8.TabIndex = 18
		Me.Label8.Text = "d"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(6, 22)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(21, 13)
		Me.Label7.TabIndex = 17
		Me.Label7.Text = "Asl"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.edtKi)
		Me.Frame2.Controls.Add(Me.edtBeta)
		Me.Frame2.Controls.Add(Me.edtAlpha)
		Me.Frame2.Controls.Add(Me.Label13)
		Me.Frame2.Controls.Add(Me.Label11)
		Me.Frame2.Controls.Add(Me.Label5)
		Me.Frame2.Controls.Add(Me.Label4)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(140, 12)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(133, 128)
		Me.Frame2.TabIndex = 4
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Skjuvarmering"
		'
		'edtKi
		'
		Me.edtKi.BackColor = System.Drawing.SystemColors.Window
		Me.edtKi.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtKi.Location = New System.Drawing.Point(39, 71)
		Me.edtKi.Name = "edtKi"
		Me.edtKi.Size = New System.Drawing.Size(41, 20)
		Me.edtKi.TabIndex = 6
		Me.edtKi.Text = "Text1"
		Me.edtKi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtBeta
		'
		Me.edtBeta.BackColor = System.Drawing.SystemColors.Window
		Me.edtBeta.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtBeta.Location = New System.Drawing.Point(39, 45)
		Me.edtBeta.Name = "edtBeta"
		Me.edtBeta.Size = New System.Drawing.Size(41, 20)
		Me.edtBeta.TabIndex = 5
		Me.edtBeta.Text = "Text6"
		Me.edtBeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtAlpha
		'
		Me.edtAlpha.BackColor = System.Drawing.SystemColors.Window
		Me.edtAlpha.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtAlpha.Location = New System.Drawing.Point(39, 19)
		Me.edtAlpha.Name = "edtAlpha"
		Me.edtAlpha.Size = New System.Drawing.Size(41, 20)
		Me.edtAlpha.TabIndex = 4
		Me.edtAlpha.Text = "Text5"
		Me.edtAlpha.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(6, 74)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(15, 13)
		Me.Label13.TabIndex = 22
		Me.Label13.Text = "ki"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(86, 22)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(37, 13)
		Me.Label11.TabIndex = 21
		Me.Label11.Text = "grader"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(6, 48)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(13, 13)
		Me.Label5.TabIndex = 15
		Me.Label5.Text = "β"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(6, 22)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(14, 13)
		Me.Label4.TabIndex = 14
		Me.Label4.Text = "α"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.edtSmd)
		Me.Frame1.Controls.Add(Me.edtSnd)
		Me.Frame1.Controls.Add(Me.edtSvd)
		Me.Frame1.Controls.Add(Me.Label3)
		Me.Frame1.Controls.Add(Me.Label2)
		Me.Frame1.Controls.Add(Me.Label1)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(12, 12)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(122, 128)
		Me.Frame1.TabIndex = 1
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Snittkrafter [kN,kNm]"
		'
		'edtSmd
		'
		Me.edtSmd.BackColor = System.Drawing.SystemColors.Window
		Me.edtSmd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtSmd.Location = New System.Drawing.Point(58, 71)
		Me.edtSmd.Name = "edtSmd"
		Me.edtSmd.Size = New System.Drawing.Size(58, 20)
		Me.edtSmd.TabIndex = 3
		Me.edtSmd.Text = "Text3"
		Me.edtSmd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtSnd
		'
		Me.edtSnd.BackColor = System.Drawing.SystemColors.Window
		Me.edtSnd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtSnd.Location = New System.Drawing.Point(58, 45)
		Me.edtSnd.Name = "edtSnd"
		Me.edtSnd.Size = New System.Drawing.Size(58, 20)
		Me.edtSnd.TabIndex = 2
		Me.edtSnd.Text = "Text2"
		Me.edtSnd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtSvd
		'
		Me.edtSvd.BackColor = System.Drawing.SystemColors.Window
		Me.edtSvd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtSvd.Location = New System.Drawing.Point(58, 19)
		Me.edtSvd.Name = "edtSvd"
		Me.edtSvd.Size = New System.Drawing.Size(58, 20)
		Me.edtSvd.TabIndex = 1
		Me.edtSvd.Text = "Text1"
		Me.edtSvd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(6, 74)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(29, 13)
		Me.Label3.TabIndex = 12
		Me.Label3.Text = "MEd"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(6, 48)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(28, 13)
		Me.Label2.TabIndex = 11
		Me.Label2.Text = "NEd"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(6, 22)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(27, 13)
		Me.Label1.TabIndex = 10
		Me.Label1.Text = "VEd"
		'
		'dlgParam
		'
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.OKButton
		Me.ClientSize = New System.Drawing.Size(434, 184)
		Me.Controls.Add(Me.frameTeta)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.btnBacka)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dlgParam"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Parametrar"
		Me.frameTeta.ResumeLayout(False)
		Me.frameTeta.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
