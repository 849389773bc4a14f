<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgProjektuniklast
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

    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtpsi2 As System.Windows.Forms.TextBox
    Friend WithEvents edtpsi1 As System.Windows.Forms.TextBox
    Friend WithEvents edtpsi0 As System.Windows.Forms.TextBox
    Friend WithEvents edtq As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbKategori As System.Windows.Forms.ComboBox
    Friend WithEvents listNyttiglast As System.Windows.Forms.ListBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgProjektuniklast))
        Me.OKButton = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cmbKategori = New System.Windows.Forms.ComboBox
        Me.edtpsi2 = New System.Windows.Forms.TextBox
        Me.edtpsi1 = New System.Windows.Forms.TextBox
        Me.edtpsi0 = New System.Windows.Forms.TextBox
        Me.edtq = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.listNyttiglast = New System.Windows.Forms.ListBox
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(307, 183)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.cmbKategori)
        Me.Frame1.Controls.Add(Me.edtpsi2)
        Me.Frame1.Controls.Add(Me.edtpsi1)
        Me.Frame1.Controls.Add(Me.edtpsi0)
        Me.Frame1.Controls.Add(Me.edtq)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(202, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(189, 162)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 119)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Kategori"
        '
        'cmbKategori
        '
        Me.cmbKategori.FormattingEnabled = True
        Me.cmbKategori.Location = New System.Drawing.Point(62, 115)
        Me.cmbKategori.Name = "cmbKategori"
        Me.cmbKategori.Size = New System.Drawing.Size(100, 21)
        Me.cmbKategori.TabIndex = 11
        '
        'edtpsi2
        '
        Me.edtpsi2.BackColor = System.Drawing.SystemColors.Window
        Me.edtpsi2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtpsi2.Location = New System.Drawing.Point(62, 89)
        Me.edtpsi2.Name = "edtpsi2"
        Me.edtpsi2.Size = New System.Drawing.Size(41, 20)
        Me.edtpsi2.TabIndex = 5
        Me.edtpsi2.Text = "Text4"
        Me.edtpsi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtpsi1
        '
        Me.edtpsi1.BackColor = System.Drawing.SystemColors.Window
        Me.edtpsi1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtpsi1.Location = New System.Drawing.Point(62, 65)
        Me.edtpsi1.Name = "edtpsi1"
        Me.edtpsi1.Size = New System.Drawing.Size(41, 20)
        Me.edtpsi1.TabIndex = 4
        Me.edtpsi1.Text = "Text3"
        Me.edtpsi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtpsi0
        '
        Me.edtpsi0.BackColor = System.Drawing.SystemColors.Window
        Me.edtpsi0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtpsi0.Location = New System.Drawing.Point(62, 40)
        Me.edtpsi0.Name = "edtpsi0"
        Me.edtpsi0.Size = New System.Drawing.Size(41, 20)
        Me.edtpsi0.TabIndex = 3
        Me.edtpsi0.Text = "Text2"
        Me.edtpsi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtq
        '
        Me.edtq.BackColor = System.Drawing.SystemColors.Window
        Me.edtq.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtq.Location = New System.Drawing.Point(62, 16)
        Me.edtq.Name = "edtq"
        Me.edtq.Size = New System.Drawing.Size(41, 20)
        Me.edtq.TabIndex = 2
        Me.edtq.Text = "Text1"
        Me.edtq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(109, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "kN/m²"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(13, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "q"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(10, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Ψ2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(10, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Ψ1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(10, 43)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Ψ0"
        '
        'listNyttiglast
        '
        Me.listNyttiglast.BackColor = System.Drawing.SystemColors.Window
        Me.listNyttiglast.ForeColor = System.Drawing.SystemColors.WindowText
        Me.listNyttiglast.Location = New System.Drawing.Point(12, 18)
        Me.listNyttiglast.Name = "listNyttiglast"
        Me.listNyttiglast.Size = New System.Drawing.Size(187, 108)
        Me.listNyttiglast.TabIndex = 1
        '
        'dlgProjektuniklast
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(403, 219)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.listNyttiglast)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgProjektuniklast"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Projektunika laster"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
