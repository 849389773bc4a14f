<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgVisaSnitt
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

    Friend WithEvents rbtnRad_14 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_13 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_12 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_11 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_10 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_9 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_8 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_7 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_0 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnRad_5 As System.Windows.Forms.RadioButton
    Friend WithEvents OKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgVisaSnitt))
        Me.rbtnRad_14 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_13 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_12 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_11 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_10 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_9 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_8 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_7 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_6 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_0 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_1 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_2 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_3 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_4 = New System.Windows.Forms.RadioButton()
        Me.rbtnRad_5 = New System.Windows.Forms.RadioButton()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'rbtnRad_14
        '
        Me.rbtnRad_14.AutoSize = True
        Me.rbtnRad_14.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_14.Location = New System.Drawing.Point(148, 104)
        Me.rbtnRad_14.Name = "rbtnRad_14"
        Me.rbtnRad_14.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_14.TabIndex = 15
        Me.rbtnRad_14.Text = "Option1"
        Me.rbtnRad_14.UseVisualStyleBackColor = True
        '
        'rbtnRad_13
        '
        Me.rbtnRad_13.AutoSize = True
        Me.rbtnRad_13.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_13.Location = New System.Drawing.Point(148, 81)
        Me.rbtnRad_13.Name = "rbtnRad_13"
        Me.rbtnRad_13.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_13.TabIndex = 14
        Me.rbtnRad_13.Text = "Option1"
        Me.rbtnRad_13.UseVisualStyleBackColor = True
        '
        'rbtnRad_12
        '
        Me.rbtnRad_12.AutoSize = True
        Me.rbtnRad_12.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_12.Location = New System.Drawing.Point(148, 58)
        Me.rbtnRad_12.Name = "rbtnRad_12"
        Me.rbtnRad_12.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_12.TabIndex = 13
        Me.rbtnRad_12.Text = "Option1"
        Me.rbtnRad_12.UseVisualStyleBackColor = True
        '
        'rbtnRad_11
        '
        Me.rbtnRad_11.AutoSize = True
        Me.rbtnRad_11.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_11.Location = New System.Drawing.Point(148, 35)
        Me.rbtnRad_11.Name = "rbtnRad_11"
        Me.rbtnRad_11.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_11.TabIndex = 12
        Me.rbtnRad_11.Text = "Option1"
        Me.rbtnRad_11.UseVisualStyleBackColor = True
        '
        'rbtnRad_10
        '
        Me.rbtnRad_10.AutoSize = True
        Me.rbtnRad_10.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_10.Location = New System.Drawing.Point(148, 12)
        Me.rbtnRad_10.Name = "rbtnRad_10"
        Me.rbtnRad_10.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_10.TabIndex = 11
        Me.rbtnRad_10.Text = "Option1"
        Me.rbtnRad_10.UseVisualStyleBackColor = True
        '
        'rbtnRad_9
        '
        Me.rbtnRad_9.AutoSize = True
        Me.rbtnRad_9.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_9.Location = New System.Drawing.Point(80, 104)
        Me.rbtnRad_9.Name = "rbtnRad_9"
        Me.rbtnRad_9.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_9.TabIndex = 10
        Me.rbtnRad_9.Text = "Option1"
        Me.rbtnRad_9.UseVisualStyleBackColor = True
        '
        'rbtnRad_8
        '
        Me.rbtnRad_8.AutoSize = True
        Me.rbtnRad_8.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_8.Location = New System.Drawing.Point(80, 81)
        Me.rbtnRad_8.Name = "rbtnRad_8"
        Me.rbtnRad_8.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_8.TabIndex = 9
        Me.rbtnRad_8.Text = "Option1"
        Me.rbtnRad_8.UseVisualStyleBackColor = True
        '
        'rbtnRad_7
        '
        Me.rbtnRad_7.AutoSize = True
        Me.rbtnRad_7.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_7.Location = New System.Drawing.Point(80, 58)
        Me.rbtnRad_7.Name = "rbtnRad_7"
        Me.rbtnRad_7.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_7.TabIndex = 8
        Me.rbtnRad_7.Text = "Option1"
        Me.rbtnRad_7.UseVisualStyleBackColor = True
        '
        'rbtnRad_6
        '
        Me.rbtnRad_6.AutoSize = True
        Me.rbtnRad_6.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_6.Location = New System.Drawing.Point(80, 35)
        Me.rbtnRad_6.Name = "rbtnRad_6"
        Me.rbtnRad_6.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_6.TabIndex = 7
        Me.rbtnRad_6.Text = "Option1"
        Me.rbtnRad_6.UseVisualStyleBackColor = True
        '
        'rbtnRad_0
        '
        Me.rbtnRad_0.AutoSize = True
        Me.rbtnRad_0.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_0.Location = New System.Drawing.Point(12, 12)
        Me.rbtnRad_0.Name = "rbtnRad_0"
        Me.rbtnRad_0.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_0.TabIndex = 6
        Me.rbtnRad_0.Text = "Option1"
        Me.rbtnRad_0.UseVisualStyleBackColor = True
        '
        'rbtnRad_1
        '
        Me.rbtnRad_1.AutoSize = True
        Me.rbtnRad_1.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_1.Location = New System.Drawing.Point(12, 35)
        Me.rbtnRad_1.Name = "rbtnRad_1"
        Me.rbtnRad_1.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_1.TabIndex = 5
        Me.rbtnRad_1.Text = "Option1"
        Me.rbtnRad_1.UseVisualStyleBackColor = True
        '
        'rbtnRad_2
        '
        Me.rbtnRad_2.AutoSize = True
        Me.rbtnRad_2.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_2.Location = New System.Drawing.Point(12, 58)
        Me.rbtnRad_2.Name = "rbtnRad_2"
        Me.rbtnRad_2.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_2.TabIndex = 4
        Me.rbtnRad_2.Text = "Option1"
        Me.rbtnRad_2.UseVisualStyleBackColor = True
        '
        'rbtnRad_3
        '
        Me.rbtnRad_3.AutoSize = True
        Me.rbtnRad_3.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_3.Location = New System.Drawing.Point(12, 81)
        Me.rbtnRad_3.Name = "rbtnRad_3"
        Me.rbtnRad_3.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_3.TabIndex = 3
        Me.rbtnRad_3.Text = "Option1"
        Me.rbtnRad_3.UseVisualStyleBackColor = True
        '
        'rbtnRad_4
        '
        Me.rbtnRad_4.AutoSize = True
        Me.rbtnRad_4.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_4.Location = New System.Drawing.Point(12, 104)
        Me.rbtnRad_4.Name = "rbtnRad_4"
        Me.rbtnRad_4.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_4.TabIndex = 2
        Me.rbtnRad_4.Text = "Option1"
        Me.rbtnRad_4.UseVisualStyleBackColor = True
        '
        'rbtnRad_5
        '
        Me.rbtnRad_5.AutoSize = True
        Me.rbtnRad_5.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRad_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRad_5.Location = New System.Drawing.Point(80, 12)
        Me.rbtnRad_5.Name = "rbtnRad_5"
        Me.rbtnRad_5.Size = New System.Drawing.Size(62, 17)
        Me.rbtnRad_5.TabIndex = 1
        Me.rbtnRad_5.Text = "Option1"
        Me.rbtnRad_5.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(122, 130)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgVisaSnitt
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(218, 166)
        Me.Controls.Add(Me.rbtnRad_14)
        Me.Controls.Add(Me.rbtnRad_13)
        Me.Controls.Add(Me.rbtnRad_12)
        Me.Controls.Add(Me.rbtnRad_11)
        Me.Controls.Add(Me.rbtnRad_10)
        Me.Controls.Add(Me.rbtnRad_9)
        Me.Controls.Add(Me.rbtnRad_8)
        Me.Controls.Add(Me.rbtnRad_7)
        Me.Controls.Add(Me.rbtnRad_6)
        Me.Controls.Add(Me.rbtnRad_0)
        Me.Controls.Add(Me.rbtnRad_1)
        Me.Controls.Add(Me.rbtnRad_2)
        Me.Controls.Add(Me.rbtnRad_3)
        Me.Controls.Add(Me.rbtnRad_4)
        Me.Controls.Add(Me.rbtnRad_5)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgVisaSnitt"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Visa snitt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
