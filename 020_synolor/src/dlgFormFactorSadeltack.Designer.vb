<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFormFactorSadeltack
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
        Me.OKButton = New System.Windows.Forms.Button()
        Me.lblmy4 = New System.Windows.Forms.Label()
        Me.alpha1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblmy1 = New System.Windows.Forms.Label()
        Me.lblmy1Result = New System.Windows.Forms.Label()
        Me.lblmy4Result = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(229, 309)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'lblmy4
        '
        Me.lblmy4.AutoSize = True
        Me.lblmy4.Location = New System.Drawing.Point(8, 92)
        Me.lblmy4.Name = "lblmy4"
        Me.lblmy4.Size = New System.Drawing.Size(28, 13)
        Me.lblmy4.TabIndex = 22
        Me.lblmy4.Text = "µ5 ="
        '
        'alpha1
        '
        Me.alpha1.Location = New System.Drawing.Point(33, 12)
        Me.alpha1.Name = "alpha1"
        Me.alpha1.Size = New System.Drawing.Size(48, 20)
        Me.alpha1.TabIndex = 23
        Me.alpha1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(14, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "α"
        '
        'lblmy1
        '
        Me.lblmy1.AutoSize = True
        Me.lblmy1.Location = New System.Drawing.Point(8, 68)
        Me.lblmy1.Name = "lblmy1"
        Me.lblmy1.Size = New System.Drawing.Size(28, 13)
        Me.lblmy1.TabIndex = 26
        Me.lblmy1.Text = "µ2 ="
        '
        'lblmy1Result
        '
        Me.lblmy1Result.AutoSize = True
        Me.lblmy1Result.Location = New System.Drawing.Point(42, 68)
        Me.lblmy1Result.Name = "lblmy1Result"
        Me.lblmy1Result.Size = New System.Drawing.Size(0, 13)
        Me.lblmy1Result.TabIndex = 27
        '
        'lblmy4Result
        '
        Me.lblmy4Result.AutoSize = True
        Me.lblmy4Result.Location = New System.Drawing.Point(42, 92)
        Me.lblmy4Result.Name = "lblmy4Result"
        Me.lblmy4Result.Size = New System.Drawing.Size(0, 13)
        Me.lblmy4Result.TabIndex = 28
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.FormfaktorSadeltak_EKS111
        Me.PictureBox1.Location = New System.Drawing.Point(104, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(204, 286)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 25
        Me.PictureBox1.TabStop = False
        '
        'dlgFormFactorSadeltack
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(316, 344)
        Me.Controls.Add(Me.lblmy4Result)
        Me.Controls.Add(Me.lblmy1Result)
        Me.Controls.Add(Me.lblmy1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.alpha1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblmy4)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFormFactorSadeltack"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Formfaktorer för sadeltak"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents lblmy4 As System.Windows.Forms.Label
    Friend WithEvents alpha1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblmy1 As System.Windows.Forms.Label
    Friend WithEvents lblmy1Result As System.Windows.Forms.Label
    Friend WithEvents lblmy4Result As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
