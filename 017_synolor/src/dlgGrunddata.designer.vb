<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGrunddata
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Private components As System.ComponentModel.IContainer

	Friend WithEvents Frame9 As System.Windows.Forms.GroupBox
	Friend WithEvents rbtnDmaxX As System.Windows.Forms.RadioButton
	Friend WithEvents rbtnDmaxY As System.Windows.Forms.RadioButton
	Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
	Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
	Friend WithEvents edtLengdX As System.Windows.Forms.TextBox
	Friend WithEvents edtAntalBrytX As System.Windows.Forms.TextBox
	Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
	Friend WithEvents edtAntalBrytY As System.Windows.Forms.TextBox
	Friend WithEvents edtLengdY As System.Windows.Forms.TextBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents OKButton As System.Windows.Forms.Button
	Friend WithEvents btnBacka As System.Windows.Forms.Button
	Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
	Friend WithEvents chkBjalklag As System.Windows.Forms.RadioButton
	Friend WithEvents chkTak As System.Windows.Forms.RadioButton
	Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents btnInner As System.Windows.Forms.Button
	Friend WithEvents btnHorn As System.Windows.Forms.Button
	Friend WithEvents btnKant As System.Windows.Forms.Button
	Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
	Friend WithEvents edtVaningsHojd As System.Windows.Forms.TextBox
	Friend WithEvents edtPlattjocklek As System.Windows.Forms.TextBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	'REMARK: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgGrunddata))
		Me.Frame9 = New System.Windows.Forms.GroupBox
		Me.rbtnDmaxX = New System.Windows.Forms.RadioButton
		Me.rbtnDmaxY = New System.Windows.Forms.RadioButton
		Me.Frame2 = New System.Windows.Forms.GroupBox
		Me.Frame6 = New System.Windows.Forms.GroupBox
		Me.edtLengdX = New System.Windows.Forms.TextBox
		Me.edtAntalBrytX = New System.Windows.Forms.TextBox
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.edtAntalBrytY = New System.Windows.Forms.TextBox
		Me.edtLengdY = New System.Windows.Forms.TextBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.OKButton = New System.Windows.Forms.Button
		Me.btnBacka = New System.Windows.Forms.Button
		Me.Frame5 = New System.Windows.Forms.GroupBox
		Me.chkBjalklag = New System.Windows.Forms.RadioButton
		Me.chkTak = New System.Windows.Forms.RadioButton
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.btnInner = New System.Windows.Forms.Button
		Me.btnHorn = New System.Windows.Forms.Button
		Me.btnKant = New System.Windows.Forms.Button
		Me.Frame8 = New System.Windows.Forms.GroupBox
		Me.edtVaningsHojd = New System.Windows.Forms.TextBox
		Me.edtPlattjocklek = New System.Windows.Forms.TextBox
		Me.Label6 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Frame9.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame6.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.Frame5.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.Frame8.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame9
		'
		Me.Frame9.BackColor = System.Drawing.SystemColors.Control
		Me.Frame9.Controls.Add(Me.rbtnDmaxX)
		Me.Frame9.Controls.Add(Me.rbtnDmaxY)
		Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame9.Location = New System.Drawing.Point(165, 12)
		Me.Frame9.Name = "Frame9"
		Me.Frame9.Size = New System.Drawing.Size(155, 48)
		Me.Frame9.TabIndex = 3
		Me.Frame9.TabStop = False
		Me.Frame9.Text = "Huvudarmeringsriktning"
		'
		'rbtnDmaxX
		'
		Me.rbtnDmaxX.AutoSize = True
		Me.rbtnDmaxX.BackColor = System.Drawing.SystemColors.Control
		Me.rbtnDmaxX.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbtnDmaxX.Location = New System.Drawing.Point(18, 17)
		Me.rbtnDmaxX.Name = "rbtnDmaxX"
		Me.rbtnDmaxX.Size = New System.Drawing.Size(53, 17)
		Me.rbtnDmaxX.TabIndex = 3
		Me.rbtnDmaxX.Text = "x-riktn"
		Me.rbtnDmaxX.UseVisualStyleBackColor = True
		'
		'rbtnDmaxY
		'
		Me.rbtnDmaxY.AutoSize = True
		Me.rbtnDmaxY.BackColor = System.Drawing.SystemColors.Control
		Me.rbtnDmaxY.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbtnDmaxY.Location = New System.Drawing.Point(75, 17)
		Me.rbtnDmaxY.Name = "rbtnDmaxY"
		Me.rbtnDmaxY.Size = New System.Drawing.Size(53, 17)
		Me.rbtnDmaxY.TabIndex = 4
		Me.rbtnDmaxY.Text = "y-riktn"
		Me.rbtnDmaxY.UseVisualStyleBackColor = True
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.Frame6)
		Me.Frame2.Controls.Add(Me.Frame3)
		Me.Frame2.Controls.Add(Me.Label1)
		Me.Frame2.Controls.Add(Me.Label3)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame2.Location = New System.Drawing.Point(12, 147)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(308, 93)
		Me.Frame2.TabIndex = 10
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Strimlor"
		'
		'Frame6
		'
		Me.Frame6.BackColor = System.Drawing.SystemColors.Control
		Me.Frame6.Controls.Add(Me.edtLengdX)
		Me.Frame6.Controls.Add(Me.edtAntalBrytX)
		Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame6.Location = New System.Drawing.Point(98, 19)
		Me.Frame6.Name = "Frame6"
		Me.Frame6.Size = New System.Drawing.Size(73, 66)
		Me.Frame6.TabIndex = 10
		Me.Frame6.TabStop = False
		Me.Frame6.Text = "x-strimla"
		'
		'edtLengdX
		'
		Me.edtLengdX.BackColor = System.Drawing.SystemColors.Window
		Me.edtLengdX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtLengdX.Location = New System.Drawing.Point(8, 40)
		Me.edtLengdX.Name = "edtLengdX"
		Me.edtLengdX.Size = New System.Drawing.Size(59, 20)
		Me.edtLengdX.TabIndex = 11
		Me.edtLengdX.Text = "Text9"
		Me.edtLengdX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtAntalBrytX
		'
		Me.edtAntalBrytX.BackColor = System.Drawing.SystemColors.Window
		Me.edtAntalBrytX.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtAntalBrytX.Location = New System.Drawing.Point(8, 16)
		Me.edtAntalBrytX.Name = "edtAntalBrytX"
		Me.edtAntalBrytX.Size = New System.Drawing.Size(59, 20)
		Me.edtAntalBrytX.TabIndex = 10
		Me.edtAntalBrytX.Text = "Text8"
		Me.edtAntalBrytX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.edtAntalBrytY)
		Me.Frame3.Controls.Add(Me.edtLengdY)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Location = New System.Drawing.Point(177, 19)
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Size = New System.Drawing.Size(74, 66)
		Me.Frame3.TabIndex = 12
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "y-strimla"
		'
		'edtAntalBrytY
		'
		Me.edtAntalBrytY.BackColor = System.Drawing.SystemColors.Window
		Me.edtAntalBrytY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtAntalBrytY.Location = New System.Drawing.Point(8, 16)
		Me.edtAntalBrytY.Name = "edtAntalBrytY"
		Me.edtAntalBrytY.Size = New System.Drawing.Size(60, 20)
		Me.edtAntalBrytY.TabIndex = 12
		Me.edtAntalBrytY.Text = "Text8"
		Me.edtAntalBrytY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtLengdY
		'
		Me.edtLengdY.BackColor = System.Drawing.SystemColors.Window
		Me.edtLengdY.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtLengdY.Location = New System.Drawing.Point(8, 40)
		Me.edtLengdY.Name = "edtLengdY"
		Me.edtLengdY.Size = New System.Drawing.Size(60, 20)
		Me.edtLengdY.TabIndex = 13
		Me.edtLengdY.Text = "Text9"
		Me.edtLengdY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(6, 38)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(87, 13)
		Me.Label1.TabIndex = 24
		Me.Label1.Text = "Antal brytpunkter"
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(6, 62)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(74, 13)
		Me.Label3.TabIndex = 23
		Me.Label3.Text = "Totallängd [m]"
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(236, 248)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.Size = New System.Drawing.Size(84, 24)
		Me.OKButton.TabIndex = 0
		Me.OKButton.Text = "&Nästa >"
		Me.OKButton.UseVisualStyleBackColor = True
		'
		'btnBacka
		'
		Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
		Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnBacka.Location = New System.Drawing.Point(146, 248)
		Me.btnBacka.Name = "btnBacka"
		Me.btnBacka.Size = New System.Drawing.Size(84, 24)
		Me.btnBacka.TabIndex = 15
		Me.btnBacka.Text = "< &Föregående"
		Me.btnBacka.UseVisualStyleBackColor = True
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.chkBjalklag)
		Me.Frame5.Controls.Add(Me.chkTak)
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame5.Location = New System.Drawing.Point(12, 12)
		Me.Frame5.Name = "Frame5"
		Me.Frame5.Size = New System.Drawing.Size(147, 48)
		Me.Frame5.TabIndex = 1
		Me.Frame5.TabStop = False
		Me.Frame5.Text = "Lastgenerering"
		'
		'chkBjalklag
		'
		Me.chkBjalklag.AutoSize = True
		Me.chkBjalklag.BackColor = System.Drawing.SystemColors.Control
		Me.chkBjalklag.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkBjalklag.Location = New System.Drawing.Point(72, 19)
		Me.chkBjalklag.Name = "chkBjalklag"
		Me.chkBjalklag.Size = New System.Drawing.Size(62, 17)
		Me.chkBjalklag.TabIndex = 2
		Me.chkBjalklag.Text = "Bjälklag"
		Me.chkBjalklag.UseVisualStyleBackColor = True
		'
		'chkTak
		'
		Me.chkTak.AutoSize = True
		Me.chkTak.BackColor = System.Drawing.SystemColors.Control
		Me.chkTak.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkTak.Location = New System.Drawing.Point(16, 19)
		Me.chkTak.Name = "chkTak"
		Me.chkTak.Size = New System.Drawing.Size(44, 17)
		Me.chkTak.TabIndex = 1
		Me.chkTak.Text = "Tak"
		Me.chkTak.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.btnInner)
		Me.Frame1.Controls.Add(Me.btnHorn)
		Me.Frame1.Controls.Add(Me.btnKant)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Location = New System.Drawing.Point(165, 66)
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Size = New System.Drawing.Size(158, 75)
		Me.Frame1.TabIndex = 7
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Standardpelare"
		'
		'btnInner
		'
		Me.btnInner.BackColor = System.Drawing.SystemColors.Control
		Me.btnInner.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnInner.Location = New System.Drawing.Point(6, 28)
		Me.btnInner.Name = "btnInner"
		Me.btnInner.Size = New System.Drawing.Size(44, 24)
		Me.btnInner.TabIndex = 7
		Me.btnInner.Text = "&Inner"
		Me.btnInner.UseVisualStyleBackColor = True
		'
		'btnHorn
		'
		Me.btnHorn.BackColor = System.Drawing.SystemColors.Control
		Me.btnHorn.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnHorn.Location = New System.Drawing.Point(106, 28)
		Me.btnHorn.Name = "btnHorn"
		Me.btnHorn.Size = New System.Drawing.Size(44, 24)
		Me.btnHorn.TabIndex = 9
		Me.btnHorn.Text = "&Hörn"
		Me.btnHorn.UseVisualStyleBackColor = True
		'
		'btnKant
		'
		Me.btnKant.BackColor = System.Drawing.SystemColors.Control
		Me.btnKant.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnKant.Location = New System.Drawing.Point(56, 28)
		Me.btnKant.Name = "btnKant"
		Me.btnKant.Size = New System.Drawing.Size(44, 24)
		Me.btnKant.TabIndex = 8
		Me.btnKant.Text = "&Kant"
		Me.btnKant.UseVisualStyleBackColor = True
		'
		'Frame8
		'
		Me.Frame8.BackColor = System.Drawing.SystemColors.Control
		Me.Frame8.Controls.Add(Me.edtVaningsHojd)
		Me.Frame8.Controls.Add(Me.edtPlattjocklek)
		Me.Frame8.Controls.Add(Me.Label6)
		Me.Frame8.Controls.Add(Me.Label5)
		Me.Frame8.Controls.Add(Me.Label2)
		Me.Frame8.Controls.Add(Me.Label4)
		Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame8.Location = New System.Drawing.Point(12, 66)
		Me.Frame8.Name = "Frame8"
		Me.Frame8.Size = New System.Drawing.Size(147, 75)
		Me.Frame8.TabIndex = 5
		Me.Frame8.TabStop = False
		Me.Frame8.Text = "Geometri"
		'
		'edtVaningsHojd
		'
		Me.edtVaningsHojd.BackColor = System.Drawing.SystemColors.Window
		Me.edtVaningsHojd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtVaningsHojd.Location = New System.Drawing.Point(74, 45)
		Me.edtVaningsHojd.Name = "edtVaningsHojd"
		Me.edtVaningsHojd.Size = New System.Drawing.Size(41, 20)
		Me.edtVaningsHojd.TabIndex = 6
		Me.edtVaningsHojd.Text = "Text6"
		Me.edtVaningsHojd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtPlattjocklek
		'
		Me.edtPlattjocklek.BackColor = System.Drawing.SystemColors.Window
		Me.edtPlattjocklek.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtPlattjocklek.Location = New System.Drawing.Point(74, 19)
		Me.edtPlattjocklek.Name = "edtPlattjocklek"
		Me.edtPlattjocklek.Size = New System.Drawing.Size(41, 20)
		Me.edtPlattjocklek.TabIndex = 5
		Me.edtPlattjocklek.Text = "Text5"
		Me.edtPlattjocklek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(121, 48)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(15, 13)
		Me.Label6.TabIndex = 27
		Me.Label6.Text = "m"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(121, 22)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(23, 13)
		Me.Label5.TabIndex = 26
		Me.Label5.Text = "mm"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(6, 22)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(62, 13)
		Me.Label2.TabIndex = 17
		Me.Label2.Text = "Plattjocklek"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(6, 48)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(65, 13)
		Me.Label4.TabIndex = 16
		Me.Label4.Text = "Våningshöjd"
		'
		'dlgGrunddata
		'
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.OKButton
		Me.ClientSize = New System.Drawing.Size(334, 284)
		Me.Controls.Add(Me.Frame9)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.btnBacka)
		Me.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.Frame8)
		Me.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dlgGrunddata"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Strimlor"
		Me.Frame9.ResumeLayout(False)
		Me.Frame9.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame2.PerformLayout()
		Me.Frame6.ResumeLayout(False)
		Me.Frame6.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.Frame5.ResumeLayout(False)
		Me.Frame5.PerformLayout()
		Me.Frame1.ResumeLayout(False)
		Me.Frame8.ResumeLayout(False)
		Me.Frame8.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
#End Region
End Class
