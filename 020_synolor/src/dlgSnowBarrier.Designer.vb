<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSnowBarrier
    Inherits System.Windows.Forms.Form

    'Form overrider dispose för att rensa upp komponentlistan.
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

    'Krävs av Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    'OBS: Följande procedur krävs av Windows Form-Designer
    'Den kan ändras med Windows Form-Designer.  
    'Ändra den inte i kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmbSnowLoad = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.edth = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblls = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblmy2 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Snöhinder
        Me.PictureBox1.Location = New System.Drawing.Point(85, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(295, 222)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'cmbSnowLoad
        '
        Me.cmbSnowLoad.FormattingEnabled = True
        Me.cmbSnowLoad.Location = New System.Drawing.Point(35, 38)
        Me.cmbSnowLoad.Name = "cmbSnowLoad"
        Me.cmbSnowLoad.Size = New System.Drawing.Size(44, 21)
        Me.cmbSnowLoad.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "sk"
        '
        'edth
        '
        Me.edth.Location = New System.Drawing.Point(35, 12)
        Me.edth.Name = "edth"
        Me.edth.Size = New System.Drawing.Size(44, 20)
        Me.edth.TabIndex = 1
        Me.edth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "h"
        '
        'lblls
        '
        Me.lblls.AutoSize = True
        Me.lblls.Location = New System.Drawing.Point(55, 88)
        Me.lblls.Name = "lblls"
        Me.lblls.Size = New System.Drawing.Size(24, 13)
        Me.lblls.TabIndex = 15
        Me.lblls.Text = "lblls"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "ls ="
        '
        'lblmy2
        '
        Me.lblmy2.AutoSize = True
        Me.lblmy2.Location = New System.Drawing.Point(43, 112)
        Me.lblmy2.Name = "lblmy2"
        Me.lblmy2.Size = New System.Drawing.Size(36, 13)
        Me.lblmy2.TabIndex = 17
        Me.lblmy2.Text = "lblmy2"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 112)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "µ2 ="
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OKButton.Location = New System.Drawing.Point(296, 240)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgSnowBarrier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(392, 270)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblmy2)
        Me.Controls.Add(Me.lblls)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.edth)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbSnowLoad)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSnowBarrier"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Snödrift vid hinder 6.2"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmbSnowLoad As ComboBox
    Friend WithEvents Label4 As Label
    Friend WithEvents edth As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents lblls As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents lblmy2 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents OKButton As Button
End Class
