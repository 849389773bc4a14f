<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSnittKrafter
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

    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents edtMsdBrott As System.Windows.Forms.TextBox
    Friend WithEvents edtNsdBrott As System.Windows.Forms.TextBox
    Friend WithEvents edtNexc As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtDUk As System.Windows.Forms.TextBox
    Friend WithEvents edtDOk As System.Windows.Forms.TextBox
    Friend WithEvents edtAsUK As System.Windows.Forms.TextBox
    Friend WithEvents edtAsOK As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSnittKrafter))
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.edtMsdBrott = New System.Windows.Forms.TextBox()
        Me.edtNsdBrott = New System.Windows.Forms.TextBox()
        Me.edtNexc = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtDUk = New System.Windows.Forms.TextBox()
        Me.edtDOk = New System.Windows.Forms.TextBox()
        Me.edtAsUK = New System.Windows.Forms.TextBox()
        Me.edtAsOK = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.edtMsdBrott)
        Me.Frame2.Controls.Add(Me.edtNsdBrott)
        Me.Frame2.Controls.Add(Me.edtNexc)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 12)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(251, 98)
        Me.Frame2.TabIndex = 2
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Snittkrafter"
        '
        'edtMsdBrott
        '
        Me.edtMsdBrott.BackColor = System.Drawing.SystemColors.Window
        Me.edtMsdBrott.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtMsdBrott.Location = New System.Drawing.Point(146, 19)
        Me.edtMsdBrott.Name = "edtMsdBrott"
        Me.edtMsdBrott.Size = New System.Drawing.Size(66, 20)
        Me.edtMsdBrott.TabIndex = 2
        Me.edtMsdBrott.Text = "Text1"
        Me.edtMsdBrott.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtNsdBrott
        '
        Me.edtNsdBrott.BackColor = System.Drawing.SystemColors.Window
        Me.edtNsdBrott.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtNsdBrott.Location = New System.Drawing.Point(146, 45)
        Me.edtNsdBrott.Name = "edtNsdBrott"
        Me.edtNsdBrott.Size = New System.Drawing.Size(66, 20)
        Me.edtNsdBrott.TabIndex = 3
        Me.edtNsdBrott.Text = "Text1"
        Me.edtNsdBrott.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtNexc
        '
        Me.edtNexc.BackColor = System.Drawing.SystemColors.Window
        Me.edtNexc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtNexc.Location = New System.Drawing.Point(146, 71)
        Me.edtNexc.Name = "edtNexc"
        Me.edtNexc.Size = New System.Drawing.Size(66, 20)
        Me.edtNexc.TabIndex = 4
        Me.edtNexc.Text = "Text1"
        Me.edtNexc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Moment "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "Normalkraft"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(135, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Normalkraftens excenticitet"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(218, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "kNm"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(218, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "kN"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(218, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "mm"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtDUk)
        Me.Frame1.Controls.Add(Me.edtDOk)
        Me.Frame1.Controls.Add(Me.edtAsUK)
        Me.Frame1.Controls.Add(Me.edtAsOK)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 116)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(251, 90)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Armering"
        '
        'edtDUk
        '
        Me.edtDUk.BackColor = System.Drawing.SystemColors.Window
        Me.edtDUk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtDUk.Location = New System.Drawing.Point(168, 32)
        Me.edtDUk.Name = "edtDUk"
        Me.edtDUk.Size = New System.Drawing.Size(41, 20)
        Me.edtDUk.TabIndex = 6
        Me.edtDUk.Text = "Text2"
        Me.edtDUk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtDOk
        '
        Me.edtDOk.BackColor = System.Drawing.SystemColors.Window
        Me.edtDOk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtDOk.Location = New System.Drawing.Point(121, 32)
        Me.edtDOk.Name = "edtDOk"
        Me.edtDOk.Size = New System.Drawing.Size(41, 20)
        Me.edtDOk.TabIndex = 5
        Me.edtDOk.Text = "Text1"
        Me.edtDOk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtAsUK
        '
        Me.edtAsUK.BackColor = System.Drawing.SystemColors.Window
        Me.edtAsUK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAsUK.Location = New System.Drawing.Point(168, 58)
        Me.edtAsUK.Name = "edtAsUK"
        Me.edtAsUK.Size = New System.Drawing.Size(41, 20)
        Me.edtAsUK.TabIndex = 8
        Me.edtAsUK.Text = "Text4"
        Me.edtAsUK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtAsOK
        '
        Me.edtAsOK.BackColor = System.Drawing.SystemColors.Window
        Me.edtAsOK.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAsOK.Location = New System.Drawing.Point(121, 58)
        Me.edtAsOK.Name = "edtAsOK"
        Me.edtAsOK.Size = New System.Drawing.Size(41, 20)
        Me.edtAsOK.TabIndex = 7
        Me.edtAsOK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(215, 35)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(23, 13)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "mm"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 35)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(66, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Effektiv höjd"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(215, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 13
        Me.Label13.Text = "mm²"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(181, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "uk"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(132, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "ök"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Armeringsmängd"
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(89, 214)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 30
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(179, 214)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "&Nästa >"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgSnittKrafter
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(275, 250)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSnittKrafter"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Snittkrafter och armeringsmängd"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
