<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlgSnowMultipleTak
    Inherits System.Windows.Forms.Form

    'Form esatter släpp.Dispose() rensa efter avsluta.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Obligatorisk för med emmottagaren av Windows Formulär-Designerrn
    Private components As System.ComponentModel.IContainer

    'NOT: Följande rutinen är obligatorisk för med emmottagaren av Windows Formulär-Designer
    'Kan modifieras med hjälp av Windows Form designern.  
    'Modifiera inte med hjälp av kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabelMy = New System.Windows.Forms.Label()
        Me.alpha1 = New System.Windows.Forms.TextBox()
        Me.alpha2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblmy2 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Snömultipeltak
        Me.PictureBox1.Location = New System.Drawing.Point(86, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(295, 222)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "α1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "α2"
        '
        'LabelMy
        '
        Me.LabelMy.AutoSize = True
        Me.LabelMy.Location = New System.Drawing.Point(80, 83)
        Me.LabelMy.Name = "LabelMy"
        Me.LabelMy.Size = New System.Drawing.Size(0, 13)
        Me.LabelMy.TabIndex = 3
        '
        'alpha1
        '
        Me.alpha1.Location = New System.Drawing.Point(32, 12)
        Me.alpha1.Name = "alpha1"
        Me.alpha1.Size = New System.Drawing.Size(48, 20)
        Me.alpha1.TabIndex = 1
        Me.alpha1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'alpha2
        '
        Me.alpha2.Location = New System.Drawing.Point(32, 38)
        Me.alpha2.Name = "alpha2"
        Me.alpha2.Size = New System.Drawing.Size(48, 20)
        Me.alpha2.TabIndex = 2
        Me.alpha2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 83)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(28, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "µ3 ="
        '
        'lblmy2
        '
        Me.lblmy2.AutoSize = True
        Me.lblmy2.Location = New System.Drawing.Point(38, 83)
        Me.lblmy2.Name = "lblmy2"
        Me.lblmy2.Size = New System.Drawing.Size(36, 13)
        Me.lblmy2.TabIndex = 7
        Me.lblmy2.Text = "lblmy2"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OKButton.Location = New System.Drawing.Point(297, 240)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgSnowMultipleTak
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(393, 276)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.lblmy2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.alpha2)
        Me.Controls.Add(Me.alpha1)
        Me.Controls.Add(Me.LabelMy)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSnowMultipleTak"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Multipeltak 5.3.4"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents LabelMy As Label
    Friend WithEvents alpha1 As TextBox
    Friend WithEvents alpha2 As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents lblmy2 As Label
    Friend WithEvents OKButton As Button
End Class
