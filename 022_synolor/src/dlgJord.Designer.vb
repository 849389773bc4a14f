<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlgJord
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents btnDelete As System.Windows.Forms.Button
	Friend WithEvents OKButton As System.Windows.Forms.Button
	Friend WithEvents btnBacka As System.Windows.Forms.Button
	Friend WithEvents edtDz As System.Windows.Forms.TextBox
	Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
	Friend WithEvents edtYm As System.Windows.Forms.TextBox
	Friend WithEvents edtY As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
	Friend WithEvents edtYme As System.Windows.Forms.TextBox
	Friend WithEvents edtEk As System.Windows.Forms.TextBox
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
	Friend WithEvents edtFik As System.Windows.Forms.TextBox
	Friend WithEvents edtYmfi As System.Windows.Forms.TextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents edtYmc As System.Windows.Forms.TextBox
	Friend WithEvents edtCk As System.Windows.Forms.TextBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgJord))
		Me.btnDelete = New System.Windows.Forms.Button()
		Me.OKButton = New System.Windows.Forms.Button()
		Me.btnBacka = New System.Windows.Forms.Button()
		Me.edtDz = New System.Windows.Forms.TextBox()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.edtYm = New System.Windows.Forms.TextBox()
		Me.edtY = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.Label13 = New System.Windows.Forms.Label()
		Me.Frame3 = New System.Windows.Forms.GroupBox()
		Me.edtYme = New System.Windows.Forms.TextBox()
		Me.edtEk = New System.Windows.Forms.TextBox()
		Me.Label12 = New System.Windows.Forms.Label()
		Me.Label11 = New System.Windows.Forms.Label()
		Me.Label10 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.edtFik = New System.Windows.Forms.TextBox()
		Me.edtYmfi = New System.Windows.Forms.TextBox()
		Me.Label9 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.Label7 = New System.Windows.Forms.Label()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.edtYmc = New System.Windows.Forms.TextBox()
		Me.edtCk = New System.Windows.Forms.TextBox()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Frame4.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'btnDelete
		'
		Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
		Me.btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnDelete.Location = New System.Drawing.Point(12, 202)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(84, 24)
		Me.btnDelete.TabIndex = 14
		Me.btnDelete.Text = "&Ta bort"
		Me.btnDelete.UseVisualStyleBackColor = True
		Me.btnDelete.Visible = False
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.OKButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(200, 202)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.Size = New System.Drawing.Size(84, 24)
		Me.OKButton.TabIndex = 0
		Me.OKButton.Text = "&Nästa >"
		Me.OKButton.UseVisualStyleBackColor = True
		'
		'btnBacka
		'
		Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
		Me.btnBacka.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnBacka.Location = New System.Drawing.Point(110, 202)
		Me.btnBacka.Name = "btnBacka"
		Me.btnBacka.Size = New System.Drawing.Size(84, 24)
		Me.btnBacka.TabIndex = 15
		Me.btnBacka.Text = "< &Föregående"
		Me.btnBacka.UseVisualStyleBackColor = True
		'
		'edtDz
		'
		Me.edtDz.BackColor = System.Drawing.SystemColors.Window
		Me.edtDz.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edtDz.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtDz.Location = New System.Drawing.Point(65, 12)
		Me.edtDz.Name = "edtDz"
		Me.edtDz.Size = New System.Drawing.Size(41, 20)
		Me.edtDz.TabIndex = 1
		Me.edtDz.Text = "Text9"
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.edtYm)
		Me.Frame4.Controls.Add(Me.edtY)
		Me.Frame4.Controls.Add(Me.Label3)
		Me.Frame4.Controls.Add(Me.Label13)
		Me.Frame4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Location = New System.Drawing.Point(142, 118)
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Size = New System.Drawing.Size(142, 74)
		Me.Frame4.TabIndex = 11
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Tunghet [kN/m³]"
		'
		'edtYm
		'
		Me.edtYm.BackColor = System.Drawing.SystemColors.Window
		Me.edtYm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edtYm.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtYm.Location = New System.Drawing.Point(65, 45)
		Me.edtYm.Name = "edtYm"
		Me.edtYm.Size = New System.Drawing.Size(41, 20)
		Me.edtYm.TabIndex = 13
		Me.edtYm.Text = "Text8"
		Me.edtYm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtY
		'
		Me.edtY.BackColor = System.Drawing.SystemColors.Window
		Me.edtY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edtY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtY.Location = New System.Drawing.Point(65, 19)
		Me.edtY.Name = "edtY"
		Me.edtY.Size = New System.Drawing.Size(41, 20)
		Me.edtY.TabIndex = 12
		Me.edtY.Text = "Text7"
		Me.edtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(9, 48)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(56, 13)
		Me.Label3.TabIndex = 28
		Me.Label3.Text = "Under gvy"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(9, 22)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(50, 13)
		Me.Label13.TabIndex = 25
		Me.Label13.Text = "Över gvy"
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.edtYme)
		Me.Frame3.Controls.Add(Me.edtEk)
		Me.Frame3.Controls.Add(Me.Label12)
		Me.Frame3.Controls.Add(Me.Label11)
		Me.Frame3.Controls.Add(Me.Label10)
		Me.Frame3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(13, 118)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(123, 74)
		Me.Frame3.TabIndex = 8
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Elasticitet"
		'
		'edtYme
		'
		Me.edtYme.BackColor = System.Drawing.SystemColors.Window
		Me.edtYme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edtYme.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtYme.Location = New System.Drawing.Point(32, 45)
		Me.edtYme.Name = "edtYme"
		Me.edtYme.Size = New System.Drawing.Size(41, 20)
		Me.edtYme.TabIndex = 10
		Me.edtYme.Text = "Text2"
		Me.edtYme.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtEk
		'
		Me.edtEk.BackColor = System.Drawing.SystemColors.Window
		Me.edtEk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edtEk.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtEk.Location = New System.Drawing.Point(32, 19)
		Me.edtEk.Name = "edtEk"
		Me.edtEk.Size = New System.Drawing.Size(41, 20)
		Me.edtEk.TabIndex = 9
		Me.edtEk.Text = "Text1"
		Me.edtEk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(76, 22)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(26, 13)
		Me.Label12.TabIndex = 23
		Me.Label12.Text = "kPa"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(9, 48)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(22, 13)
		Me.Label11.TabIndex = 22
		Me.Label11.Text = "Ym"
		'
		'Label10
		'
		Me.Label10.AutoSize = True
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(9, 22)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(20, 13)
		Me.Label10.TabIndex = 21
		Me.Label10.Text = "Ek"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.edtFik)
		Me.Frame2.Controls.Add(Me.edtYmfi)
		Me.Frame2.Controls.Add(Me.Label9)
		Me.Frame2.Controls.Add(Me.Label8)
		Me.Frame2.Controls.Add(Me.Label7)
		Me.Frame2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(142, 38)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(142, 74)
		Me.Frame2.TabIndex = 5
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Friktion"
		'
		'edtFik
		'
		Me.edtFik.BackColor = System.Drawing.SystemColors.Window
		Me.edtFik.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edtFik.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtFik.Location = New System.Drawing.Point(32, 19)
		Me.edtFik.Name = "edtFik"
		Me.edtFik.Size = New System.Drawing.Size(41, 20)
		Me.edtFik.TabIndex = 6
		Me.edtFik.Text = "Text1"
		Me.edtFik.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtYmfi
		'
		Me.edtYmfi.BackColor = System.Drawing.SystemColors.Window
		Me.edtYmfi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edtYmfi.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtYmfi.Location = New System.Drawing.Point(32, 45)
		Me.edtYmfi.Name = "edtYmfi"
		Me.edtYmfi.Size = New System.Drawing.Size(41, 20)
		Me.edtYmfi.TabIndex = 7
		Me.edtYmfi.Text = "Text2"
		Me.edtYmfi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(9, 22)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(18, 13)
		Me.Label9.TabIndex = 19
		Me.Label9.Text = "fik"
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(9, 48)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(22, 13)
		Me.Label8.TabIndex = 18
		Me.Label8.Text = "Ym"
		'
		'Label7
		'
		Me.Label7.AutoSize = True
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(73, 22)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(37, 13)
		Me.Label7.TabIndex = 17
		Me.Label7.Text = "grader"
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.edtYmc)
		Me.Frame1.Controls.Add(Me.edtCk)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.Controls.Add(Me.Label5)
		Me.Frame1.Controls.Add(Me.Label4)
		Me.Frame1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(13, 38)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(123, 74)
		Me.Frame1.TabIndex = 2
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Skjuvning"
		'
		'edtYmc
		'
		Me.edtYmc.BackColor = System.Drawing.SystemColors.Window
		Me.edtYmc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edtYmc.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtYmc.Location = New System.Drawing.Point(32, 45)
		Me.edtYmc.Name = "edtYmc"
		Me.edtYmc.Size = New System.Drawing.Size(41, 20)
		Me.edtYmc.TabIndex = 4
		Me.edtYmc.Text = "Text2"
		Me.edtYmc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtCk
		'
		Me.edtCk.BackColor = System.Drawing.SystemColors.Window
		Me.edtCk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.edtCk.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtCk.Location = New System.Drawing.Point(32, 19)
		Me.edtCk.Name = "edtCk"
		Me.edtCk.Size = New System.Drawing.Size(41, 20)
		Me.edtCk.TabIndex = 3
		Me.edtCk.Text = "Text1"
		Me.edtCk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(76, 22)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(26, 13)
		Me.Label6.TabIndex = 15
		Me.Label6.Text = "kPa"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(9, 48)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(22, 13)
		Me.Label5.TabIndex = 14
		Me.Label5.Text = "Ym"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(9, 22)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(19, 13)
		Me.Label4.TabIndex = 13
		Me.Label4.Text = "ck"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(112, 15)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(15, 13)
		Me.Label2.TabIndex = 27
		Me.Label2.Text = "m"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(9, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(48, 13)
		Me.Label1.TabIndex = 26
		Me.Label1.Text = "Tjocklek"
		'
		'dlgJord
		'
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.OKButton
		Me.ClientSize = New System.Drawing.Size(296, 238)
		Me.Controls.Add(Me.btnDelete)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.btnBacka)
		Me.Controls.Add(Me.edtDz)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dlgJord"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Jordlager"
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
