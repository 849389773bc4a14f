<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgCCCNod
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.edtu = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chka2a3Cal = New System.Windows.Forms.CheckBox()
        Me.lbla2 = New System.Windows.Forms.Label()
        Me.edta2 = New System.Windows.Forms.TextBox()
        Me.edta3 = New System.Windows.Forms.TextBox()
        Me.lbla3 = New System.Windows.Forms.Label()
        Me.edta1 = New System.Windows.Forms.TextBox()
        Me.a1Text = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.edtu)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.edta1)
        Me.GroupBox1.Controls.Add(Me.a1Text)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(125, 177)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Enhet [mm]"
        '
        'edtu
        '
        Me.edtu.Location = New System.Drawing.Point(40, 136)
        Me.edtu.Name = "edtu"
        Me.edtu.Size = New System.Drawing.Size(41, 20)
        Me.edtu.TabIndex = 9
        Me.edtu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 138)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "u"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chka2a3Cal)
        Me.GroupBox2.Controls.Add(Me.lbla2)
        Me.GroupBox2.Controls.Add(Me.edta2)
        Me.GroupBox2.Controls.Add(Me.edta3)
        Me.GroupBox2.Controls.Add(Me.lbla3)
        Me.GroupBox2.Location = New System.Drawing.Point(9, 42)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(105, 87)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        '
        'chka2a3Cal
        '
        Me.chka2a3Cal.AutoSize = True
        Me.chka2a3Cal.Location = New System.Drawing.Point(6, 0)
        Me.chka2a3Cal.Name = "chka2a3Cal"
        Me.chka2a3Cal.Size = New System.Drawing.Size(71, 17)
        Me.chka2a3Cal.TabIndex = 2
        Me.chka2a3Cal.Text = "Beräknas"
        Me.chka2a3Cal.UseVisualStyleBackColor = True
        '
        'lbla2
        '
        Me.lbla2.AutoSize = True
        Me.lbla2.Location = New System.Drawing.Point(6, 26)
        Me.lbla2.Name = "lbla2"
        Me.lbla2.Size = New System.Drawing.Size(19, 13)
        Me.lbla2.TabIndex = 2
        Me.lbla2.Text = "a2"
        '
        'edta2
        '
        Me.edta2.Location = New System.Drawing.Point(31, 23)
        Me.edta2.Name = "edta2"
        Me.edta2.Size = New System.Drawing.Size(41, 20)
        Me.edta2.TabIndex = 3
        Me.edta2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edta3
        '
        Me.edta3.Location = New System.Drawing.Point(31, 49)
        Me.edta3.Name = "edta3"
        Me.edta3.Size = New System.Drawing.Size(41, 20)
        Me.edta3.TabIndex = 4
        Me.edta3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbla3
        '
        Me.lbla3.AutoSize = True
        Me.lbla3.Location = New System.Drawing.Point(6, 52)
        Me.lbla3.Name = "lbla3"
        Me.lbla3.Size = New System.Drawing.Size(19, 13)
        Me.lbla3.TabIndex = 1
        Me.lbla3.Text = "a3"
        '
        'edta1
        '
        Me.edta1.Location = New System.Drawing.Point(31, 15)
        Me.edta1.Name = "edta1"
        Me.edta1.Size = New System.Drawing.Size(42, 20)
        Me.edta1.TabIndex = 1
        Me.edta1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'a1Text
        '
        Me.a1Text.AutoSize = True
        Me.a1Text.Location = New System.Drawing.Point(6, 18)
        Me.a1Text.Name = "a1Text"
        Me.a1Text.Size = New System.Drawing.Size(19, 13)
        Me.a1Text.TabIndex = 0
        Me.a1Text.Text = "a1"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(338, 292)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 5
        Me.OKButton.Text = "&Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.CCC
        Me.PictureBox1.Location = New System.Drawing.Point(143, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(279, 274)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'dlgCCCNod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 328)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCCCNod"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "CCC Nod"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents edta3 As System.Windows.Forms.TextBox
    Friend WithEvents lbla3 As System.Windows.Forms.Label
    Friend WithEvents lbla2 As System.Windows.Forms.Label
    Friend WithEvents edta2 As System.Windows.Forms.TextBox
    Friend WithEvents edta1 As System.Windows.Forms.TextBox
    Friend WithEvents a1Text As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chka2a3Cal As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edtu As System.Windows.Forms.TextBox
End Class
