<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgColumnLoad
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgColumnLoad))
        Me.edtNEd = New System.Windows.Forms.TextBox()
        Me.edtDelning = New System.Windows.Forms.TextBox()
        Me.chkVindLast = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.edtEgenviktBalk = New System.Windows.Forms.TextBox()
        Me.edtEgenvikt = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.FrameVindlast = New System.Windows.Forms.GroupBox()
        Me.cmbTerTyp = New System.Windows.Forms.ComboBox()
        Me.edtVref = New System.Windows.Forms.TextBox()
        Me.edtHref = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.FrameVindlast.SuspendLayout()
        Me.SuspendLayout()
        '
        'edtNEd
        '
        Me.edtNEd.BackColor = System.Drawing.SystemColors.Window
        Me.edtNEd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtNEd.Location = New System.Drawing.Point(97, 121)
        Me.edtNEd.Name = "edtNEd"
        Me.edtNEd.Size = New System.Drawing.Size(58, 20)
        Me.edtNEd.TabIndex = 21
        Me.edtNEd.Text = "Text1"
        Me.edtNEd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtDelning
        '
        Me.edtDelning.BackColor = System.Drawing.SystemColors.Window
        Me.edtDelning.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtDelning.Location = New System.Drawing.Point(97, 97)
        Me.edtDelning.Name = "edtDelning"
        Me.edtDelning.Size = New System.Drawing.Size(41, 20)
        Me.edtDelning.TabIndex = 17
        Me.edtDelning.Text = "Text4"
        Me.edtDelning.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkVindLast
        '
        Me.chkVindLast.BackColor = System.Drawing.SystemColors.Control
        Me.chkVindLast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVindLast.Location = New System.Drawing.Point(0, 0)
        Me.chkVindLast.Name = "chkVindLast"
        Me.chkVindLast.Size = New System.Drawing.Size(66, 17)
        Me.chkVindLast.TabIndex = 3
        Me.chkVindLast.Text = "Vindlast"
        Me.chkVindLast.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.edtEgenviktBalk)
        Me.Frame2.Controls.Add(Me.edtEgenvikt)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(244, 82)
        Me.Frame2.TabIndex = 12
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Egenvikt"
        '
        'edtEgenviktBalk
        '
        Me.edtEgenviktBalk.BackColor = System.Drawing.SystemColors.Window
        Me.edtEgenviktBalk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtEgenviktBalk.Location = New System.Drawing.Point(48, 47)
        Me.edtEgenviktBalk.Name = "edtEgenviktBalk"
        Me.edtEgenviktBalk.Size = New System.Drawing.Size(50, 20)
        Me.edtEgenviktBalk.TabIndex = 2
        Me.edtEgenviktBalk.Text = "Text6"
        Me.edtEgenviktBalk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtEgenvikt
        '
        Me.edtEgenvikt.BackColor = System.Drawing.SystemColors.Window
        Me.edtEgenvikt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtEgenvikt.Location = New System.Drawing.Point(48, 21)
        Me.edtEgenvikt.Name = "edtEgenvikt"
        Me.edtEgenvikt.Size = New System.Drawing.Size(50, 20)
        Me.edtEgenvikt.TabIndex = 1
        Me.edtEgenvikt.Text = "Text5"
        Me.edtEgenvikt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(104, 50)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(34, 13)
        Me.Label14.TabIndex = 16
        Me.Label14.Text = "kN/m"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 50)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 13)
        Me.Label11.TabIndex = 15
        Me.Label11.Text = "Pelare"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(104, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(37, 13)
        Me.Label10.TabIndex = 14
        Me.Label10.Text = "kN/m²"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 13)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = "Vägg"
        '
        'FrameVindlast
        '
        Me.FrameVindlast.BackColor = System.Drawing.SystemColors.Control
        Me.FrameVindlast.Controls.Add(Me.cmbTerTyp)
        Me.FrameVindlast.Controls.Add(Me.edtVref)
        Me.FrameVindlast.Controls.Add(Me.chkVindLast)
        Me.FrameVindlast.Controls.Add(Me.edtHref)
        Me.FrameVindlast.Controls.Add(Me.Label5)
        Me.FrameVindlast.Controls.Add(Me.Label12)
        Me.FrameVindlast.Controls.Add(Me.Label13)
        Me.FrameVindlast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameVindlast.Location = New System.Drawing.Point(8, 146)
        Me.FrameVindlast.Name = "FrameVindlast"
        Me.FrameVindlast.Size = New System.Drawing.Size(244, 106)
        Me.FrameVindlast.TabIndex = 8
        Me.FrameVindlast.TabStop = False
        '
        'cmbTerTyp
        '
        Me.cmbTerTyp.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTerTyp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTerTyp.Location = New System.Drawing.Point(154, 49)
        Me.cmbTerTyp.Name = "cmbTerTyp"
        Me.cmbTerTyp.Size = New System.Drawing.Size(82, 21)
        Me.cmbTerTyp.TabIndex = 5
        Me.cmbTerTyp.Text = "Combo1"
        '
        'edtVref
        '
        Me.edtVref.BackColor = System.Drawing.SystemColors.Window
        Me.edtVref.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtVref.Location = New System.Drawing.Point(154, 24)
        Me.edtVref.Name = "edtVref"
        Me.edtVref.Size = New System.Drawing.Size(41, 20)
        Me.edtVref.TabIndex = 4
        Me.edtVref.Text = "Text4"
        Me.edtVref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtHref
        '
        Me.edtHref.BackColor = System.Drawing.SystemColors.Window
        Me.edtHref.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtHref.Location = New System.Drawing.Point(154, 76)
        Me.edtHref.Name = "edtHref"
        Me.edtHref.Size = New System.Drawing.Size(41, 20)
        Me.edtHref.TabIndex = 6
        Me.edtHref.Text = "Text10"
        Me.edtHref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(113, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Referensvindhastighet"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Terrängtyp"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 79)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(141, 13)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Höjd över omgivande teräng"
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(77, 259)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(85, 25)
        Me.btnBacka.TabIndex = 7
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(170, 259)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(82, 25)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(161, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "kN"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Normalkraft"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(161, 100)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 13)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "m"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(16, 100)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "c/c"
        '
        'dlgColumnLoad
        '
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(261, 296)
        Me.Controls.Add(Me.edtNEd)
        Me.Controls.Add(Me.edtDelning)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.FrameVindlast)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label6)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.AutoSize = False
        Me.ShowInTaskbar = False
        Me.Name = "dlgColumnLoad"
        Me.Text = "Pelarlaster"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.FrameVindlast.ResumeLayout(False)
        Me.FrameVindlast.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents edtNEd As System.Windows.Forms.TextBox
    Friend WithEvents edtDelning As System.Windows.Forms.TextBox
    Friend WithEvents chkVindLast As System.Windows.Forms.CheckBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents edtEgenviktBalk As System.Windows.Forms.TextBox
    Friend WithEvents edtEgenvikt As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents FrameVindlast As System.Windows.Forms.GroupBox
    Friend WithEvents cmbTerTyp As System.Windows.Forms.ComboBox
    Friend WithEvents edtVref As System.Windows.Forms.TextBox
    Friend WithEvents edtHref As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
