<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAvvikandeArmDim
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
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents chkArmeringAvvikandeDiam As System.Windows.Forms.CheckBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtDiamUklag2 As System.Windows.Forms.TextBox
    Friend WithEvents edtDiamOklag2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgAvvikandeArmDim))
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.chkArmeringAvvikandeDiam = New System.Windows.Forms.CheckBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtDiamUklag2 = New System.Windows.Forms.TextBox()
        Me.edtDiamOklag2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(135, 104)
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
        Me.btnBacka.Location = New System.Drawing.Point(45, 104)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 4
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'chkArmeringAvvikandeDiam
        '
        Me.chkArmeringAvvikandeDiam.AutoSize = True
        Me.chkArmeringAvvikandeDiam.BackColor = System.Drawing.SystemColors.Control
        Me.chkArmeringAvvikandeDiam.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkArmeringAvvikandeDiam.Location = New System.Drawing.Point(0, 0)
        Me.chkArmeringAvvikandeDiam.Name = "chkArmeringAvvikandeDiam"
        Me.chkArmeringAvvikandeDiam.Size = New System.Drawing.Size(145, 17)
        Me.chkArmeringAvvikandeDiam.TabIndex = 1
        Me.chkArmeringAvvikandeDiam.Text = "Avvikande diameter [mm]"
        Me.chkArmeringAvvikandeDiam.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtDiamUklag2)
        Me.Frame1.Controls.Add(Me.edtDiamOklag2)
        Me.Frame1.Controls.Add(Me.chkArmeringAvvikandeDiam)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(207, 82)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        '
        'edtDiamUklag2
        '
        Me.edtDiamUklag2.BackColor = System.Drawing.SystemColors.Window
        Me.edtDiamUklag2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtDiamUklag2.Location = New System.Drawing.Point(146, 49)
        Me.edtDiamUklag2.Name = "edtDiamUklag2"
        Me.edtDiamUklag2.Size = New System.Drawing.Size(41, 20)
        Me.edtDiamUklag2.TabIndex = 3
        Me.edtDiamUklag2.Text = "Text2"
        Me.edtDiamUklag2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtDiamOklag2
        '
        Me.edtDiamOklag2.BackColor = System.Drawing.SystemColors.Window
        Me.edtDiamOklag2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtDiamOklag2.Location = New System.Drawing.Point(146, 23)
        Me.edtDiamOklag2.Name = "edtDiamOklag2"
        Me.edtDiamOklag2.Size = New System.Drawing.Size(41, 20)
        Me.edtDiamOklag2.TabIndex = 2
        Me.edtDiamOklag2.Text = "Text1"
        Me.edtDiamOklag2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(16, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Underkant lager 2-10"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Överkant lager 2-10"
        '
        'dlgAvvikandeArmDim
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(231, 140)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.Frame1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAvvikandeArmDim"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Avvikande armeringsdimension"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
