<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgParametrar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkGeAefDef As System.Windows.Forms.CheckBox
    Friend WithEvents frameGeAefDef As System.Windows.Forms.GroupBox
    Friend WithEvents edtAsAef As System.Windows.Forms.TextBox
    Friend WithEvents edtAef As System.Windows.Forms.TextBox
    Friend WithEvents edtDef As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edtDefmax As System.Windows.Forms.TextBox
    Friend WithEvents edtZetaUk As System.Windows.Forms.TextBox
    Friend WithEvents edtEs As System.Windows.Forms.TextBox
    Friend WithEvents edtecs As System.Windows.Forms.TextBox
    Friend WithEvents edtFIeff As System.Windows.Forms.TextBox
    Friend WithEvents edtZetaOk As System.Windows.Forms.TextBox
    Friend WithEvents edtkt As System.Windows.Forms.TextBox
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgParametrar))
        Me.chkGeAefDef = New System.Windows.Forms.CheckBox()
        Me.frameGeAefDef = New System.Windows.Forms.GroupBox()
        Me.edtAsAef = New System.Windows.Forms.TextBox()
        Me.edtAef = New System.Windows.Forms.TextBox()
        Me.edtDef = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.edtDefmax = New System.Windows.Forms.TextBox()
        Me.edtZetaUk = New System.Windows.Forms.TextBox()
        Me.edtEs = New System.Windows.Forms.TextBox()
        Me.edtecs = New System.Windows.Forms.TextBox()
        Me.edtFIeff = New System.Windows.Forms.TextBox()
        Me.edtZetaOk = New System.Windows.Forms.TextBox()
        Me.edtkt = New System.Windows.Forms.TextBox()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.frameGeAefDef.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkGeAefDef
        '
        Me.chkGeAefDef.AutoSize = True
        Me.chkGeAefDef.BackColor = System.Drawing.SystemColors.Control
        Me.chkGeAefDef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGeAefDef.Location = New System.Drawing.Point(8, 194)
        Me.chkGeAefDef.Name = "chkGeAefDef"
        Me.chkGeAefDef.Size = New System.Drawing.Size(98, 17)
        Me.chkGeAefDef.TabIndex = 8
        Me.chkGeAefDef.Text = "Ge Aef,hcef,As"
        Me.chkGeAefDef.UseVisualStyleBackColor = True
        '
        'frameGeAefDef
        '
        Me.frameGeAefDef.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.chkGeAefDef)
        Me.frameGeAefDef.Controls.Add(Me.edtAsAef)
        Me.frameGeAefDef.Controls.Add(Me.edtAef)
        Me.frameGeAefDef.Controls.Add(Me.edtDef)
        Me.frameGeAefDef.Controls.Add(Me.Label18)
        Me.frameGeAefDef.Controls.Add(Me.Label15)
        Me.frameGeAefDef.Controls.Add(Me.Label13)
        Me.frameGeAefDef.Controls.Add(Me.Label7)
        Me.frameGeAefDef.Controls.Add(Me.Label5)
        Me.frameGeAefDef.Controls.Add(Me.Label3)
        Me.frameGeAefDef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameGeAefDef.Location = New System.Drawing.Point(8, 194)
        Me.frameGeAefDef.Name = "frameGeAefDef"
        Me.frameGeAefDef.Size = New System.Drawing.Size(248, 98)
        Me.frameGeAefDef.TabIndex = 9
        Me.frameGeAefDef.TabStop = False
        '
        'edtAsAef
        '
        Me.edtAsAef.BackColor = System.Drawing.SystemColors.Window
        Me.edtAsAef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAsAef.Location = New System.Drawing.Point(170, 71)
        Me.edtAsAef.Name = "edtAsAef"
        Me.edtAsAef.Size = New System.Drawing.Size(41, 20)
        Me.edtAsAef.TabIndex = 12
        Me.edtAsAef.Text = "Text3"
        Me.edtAsAef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtAef
        '
        Me.edtAef.BackColor = System.Drawing.SystemColors.Window
        Me.edtAef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAef.Location = New System.Drawing.Point(170, 45)
        Me.edtAef.Name = "edtAef"
        Me.edtAef.Size = New System.Drawing.Size(41, 20)
        Me.edtAef.TabIndex = 11
        Me.edtAef.Text = "Text2"
        Me.edtAef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtDef
        '
        Me.edtDef.BackColor = System.Drawing.SystemColors.Window
        Me.edtDef.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtDef.Location = New System.Drawing.Point(170, 19)
        Me.edtDef.Name = "edtDef"
        Me.edtDef.Size = New System.Drawing.Size(41, 20)
        Me.edtDef.TabIndex = 10
        Me.edtDef.Text = "Text1"
        Me.edtDef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(213, 22)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(23, 13)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "mm"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(213, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(26, 13)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "mm²"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(213, 74)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 26
        Me.Label13.Text = "mm²"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Armeringsarea"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "hcef"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Aef"
        '
        'edtDefmax
        '
        Me.edtDefmax.BackColor = System.Drawing.SystemColors.Window
        Me.edtDefmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtDefmax.Location = New System.Drawing.Point(178, 168)
        Me.edtDefmax.Name = "edtDefmax"
        Me.edtDefmax.Size = New System.Drawing.Size(37, 20)
        Me.edtDefmax.TabIndex = 7
        Me.edtDefmax.Text = "Text1"
        Me.edtDefmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtZetaUk
        '
        Me.edtZetaUk.BackColor = System.Drawing.SystemColors.Window
        Me.edtZetaUk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZetaUk.Location = New System.Drawing.Point(178, 64)
        Me.edtZetaUk.Name = "edtZetaUk"
        Me.edtZetaUk.Size = New System.Drawing.Size(37, 20)
        Me.edtZetaUk.TabIndex = 3
        Me.edtZetaUk.Text = "Text1"
        Me.edtZetaUk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtEs
        '
        Me.edtEs.BackColor = System.Drawing.SystemColors.Window
        Me.edtEs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtEs.Location = New System.Drawing.Point(178, 142)
        Me.edtEs.Name = "edtEs"
        Me.edtEs.Size = New System.Drawing.Size(37, 20)
        Me.edtEs.TabIndex = 6
        Me.edtEs.Text = "Text5"
        Me.edtEs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtecs
        '
        Me.edtecs.BackColor = System.Drawing.SystemColors.Window
        Me.edtecs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtecs.Location = New System.Drawing.Point(178, 116)
        Me.edtecs.Name = "edtecs"
        Me.edtecs.Size = New System.Drawing.Size(37, 20)
        Me.edtecs.TabIndex = 5
        Me.edtecs.Text = "Text4"
        Me.edtecs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtFIeff
        '
        Me.edtFIeff.BackColor = System.Drawing.SystemColors.Window
        Me.edtFIeff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtFIeff.Location = New System.Drawing.Point(178, 90)
        Me.edtFIeff.Name = "edtFIeff"
        Me.edtFIeff.Size = New System.Drawing.Size(37, 20)
        Me.edtFIeff.TabIndex = 4
        Me.edtFIeff.Text = "Text3"
        Me.edtFIeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtZetaOk
        '
        Me.edtZetaOk.BackColor = System.Drawing.SystemColors.Window
        Me.edtZetaOk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZetaOk.Location = New System.Drawing.Point(178, 38)
        Me.edtZetaOk.Name = "edtZetaOk"
        Me.edtZetaOk.Size = New System.Drawing.Size(37, 20)
        Me.edtZetaOk.TabIndex = 2
        Me.edtZetaOk.Text = "Text2"
        Me.edtZetaOk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtkt
        '
        Me.edtkt.BackColor = System.Drawing.SystemColors.Window
        Me.edtkt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtkt.Location = New System.Drawing.Point(178, 12)
        Me.edtkt.Name = "edtkt"
        Me.edtkt.Size = New System.Drawing.Size(37, 20)
        Me.edtkt.TabIndex = 1
        Me.edtkt.Text = "Text1"
        Me.edtkt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(82, 301)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 14
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(172, 301)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Nästa >"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(221, 171)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "mm"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 171)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Max höjd på Aef"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(5, 67)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(154, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Spricksäkerhetsfaktor, uk  zeta"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(221, 145)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 13)
        Me.Label16.TabIndex = 14
        Me.Label16.Text = "MPa"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(221, 119)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "promille"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(5, 145)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(145, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Elastisitetsmodul armering, Es"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(5, 119)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(148, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Betongens slutkrympning, ecs"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(5, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "Effektivt kryptal, FIeff"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(5, 41)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(154, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Spricksäkerhetsfaktor, ök  zeta"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "kt"
        '
        'dlgParametrar
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(268, 337)
        Me.Controls.Add(Me.frameGeAefDef)
        Me.Controls.Add(Me.edtDefmax)
        Me.Controls.Add(Me.edtZetaUk)
        Me.Controls.Add(Me.edtEs)
        Me.Controls.Add(Me.edtecs)
        Me.Controls.Add(Me.edtFIeff)
        Me.Controls.Add(Me.edtZetaOk)
        Me.Controls.Add(Me.edtkt)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgParametrar"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Parametrar"
        Me.frameGeAefDef.ResumeLayout(False)
        Me.frameGeAefDef.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
