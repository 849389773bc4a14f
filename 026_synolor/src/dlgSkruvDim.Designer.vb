<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSkruvDim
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSkruvDim))
        Me.cmbSkruvKvalite = New System.Windows.Forms.ComboBox()
        Me.grpSkruvPlassering = New System.Windows.Forms.GroupBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.edtp2 = New System.Windows.Forms.TextBox()
        Me.edte2 = New System.Windows.Forms.TextBox()
        Me.edtp1 = New System.Windows.Forms.TextBox()
        Me.edte1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grpPlat = New System.Windows.Forms.GroupBox()
        Me.cmbPlatKvalite = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.edtt = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkNormalstora = New System.Windows.Forms.CheckBox()
        Me.cmbSkruvDimension = New System.Windows.Forms.ComboBox()
        Me.chkStam = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.listResult = New System.Windows.Forms.ListBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.LinkLabel_88 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_109 = New System.Windows.Forms.LinkLabel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.grpSkruvPlassering.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPlat.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbSkruvKvalite
        '
        Me.cmbSkruvKvalite.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSkruvKvalite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSkruvKvalite.Location = New System.Drawing.Point(10, 19)
        Me.cmbSkruvKvalite.Name = "cmbSkruvKvalite"
        Me.cmbSkruvKvalite.Size = New System.Drawing.Size(66, 21)
        Me.cmbSkruvKvalite.TabIndex = 2
        Me.cmbSkruvKvalite.Text = "Combo1"
        '
        'grpSkruvPlassering
        '
        Me.grpSkruvPlassering.Controls.Add(Me.PictureBox1)
        Me.grpSkruvPlassering.Controls.Add(Me.edtp2)
        Me.grpSkruvPlassering.Controls.Add(Me.edte2)
        Me.grpSkruvPlassering.Controls.Add(Me.edtp1)
        Me.grpSkruvPlassering.Controls.Add(Me.edte1)
        Me.grpSkruvPlassering.Controls.Add(Me.Label6)
        Me.grpSkruvPlassering.Controls.Add(Me.Label5)
        Me.grpSkruvPlassering.Controls.Add(Me.Label3)
        Me.grpSkruvPlassering.Controls.Add(Me.Label2)
        Me.grpSkruvPlassering.Location = New System.Drawing.Point(191, 12)
        Me.grpSkruvPlassering.Name = "grpSkruvPlassering"
        Me.grpSkruvPlassering.Size = New System.Drawing.Size(286, 157)
        Me.grpSkruvPlassering.TabIndex = 8
        Me.grpSkruvPlassering.TabStop = False
        Me.grpSkruvPlassering.Text = "Avstånd [mm]"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(78, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(201, 95)
        Me.PictureBox1.TabIndex = 42
        Me.PictureBox1.TabStop = False
        '
        'edtp2
        '
        Me.edtp2.Location = New System.Drawing.Point(32, 104)
        Me.edtp2.Name = "edtp2"
        Me.edtp2.Size = New System.Drawing.Size(31, 20)
        Me.edtp2.TabIndex = 12
        Me.edtp2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edte2
        '
        Me.edte2.Location = New System.Drawing.Point(32, 78)
        Me.edte2.Name = "edte2"
        Me.edte2.Size = New System.Drawing.Size(31, 20)
        Me.edte2.TabIndex = 11
        Me.edte2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtp1
        '
        Me.edtp1.Location = New System.Drawing.Point(32, 52)
        Me.edtp1.Name = "edtp1"
        Me.edtp1.Size = New System.Drawing.Size(31, 20)
        Me.edtp1.TabIndex = 10
        Me.edtp1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edte1
        '
        Me.edte1.Location = New System.Drawing.Point(32, 26)
        Me.edte1.Name = "edte1"
        Me.edte1.Size = New System.Drawing.Size(31, 20)
        Me.edte1.TabIndex = 9
        Me.edte1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 107)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 17)
        Me.Label6.TabIndex = 36
        Me.Label6.Text = "p2"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 17)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "e2"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 17)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "p1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 17)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "e1"
        '
        'grpPlat
        '
        Me.grpPlat.Controls.Add(Me.cmbPlatKvalite)
        Me.grpPlat.Controls.Add(Me.Label4)
        Me.grpPlat.Controls.Add(Me.edtt)
        Me.grpPlat.Controls.Add(Me.Label11)
        Me.grpPlat.Location = New System.Drawing.Point(12, 95)
        Me.grpPlat.Name = "grpPlat"
        Me.grpPlat.Size = New System.Drawing.Size(173, 74)
        Me.grpPlat.TabIndex = 5
        Me.grpPlat.TabStop = False
        Me.grpPlat.Text = "Plåt"
        '
        'cmbPlatKvalite
        '
        Me.cmbPlatKvalite.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPlatKvalite.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPlatKvalite.Location = New System.Drawing.Point(68, 44)
        Me.cmbPlatKvalite.Name = "cmbPlatKvalite"
        Me.cmbPlatKvalite.Size = New System.Drawing.Size(58, 21)
        Me.cmbPlatKvalite.TabIndex = 7
        Me.cmbPlatKvalite.Text = "Combo1"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 17)
        Me.Label4.TabIndex = 39
        Me.Label4.Text = "Stålkvalité"
        '
        'edtt
        '
        Me.edtt.Location = New System.Drawing.Point(68, 15)
        Me.edtt.Name = "edtt"
        Me.edtt.Size = New System.Drawing.Size(31, 20)
        Me.edtt.TabIndex = 6
        Me.edtt.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 18)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 17)
        Me.Label11.TabIndex = 33
        Me.Label11.Text = "t"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkNormalstora)
        Me.GroupBox1.Controls.Add(Me.cmbSkruvDimension)
        Me.GroupBox1.Controls.Add(Me.chkStam)
        Me.GroupBox1.Controls.Add(Me.cmbSkruvKvalite)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(173, 77)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Skruv"
        '
        'chkNormalstora
        '
        Me.chkNormalstora.AutoSize = True
        Me.chkNormalstora.Location = New System.Drawing.Point(82, 48)
        Me.chkNormalstora.Name = "chkNormalstora"
        Me.chkNormalstora.Size = New System.Drawing.Size(82, 17)
        Me.chkNormalstora.TabIndex = 5
        Me.chkNormalstora.Text = "Normalstora"
        Me.chkNormalstora.UseVisualStyleBackColor = True
        '
        'cmbSkruvDimension
        '
        Me.cmbSkruvDimension.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSkruvDimension.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSkruvDimension.Location = New System.Drawing.Point(10, 46)
        Me.cmbSkruvDimension.Name = "cmbSkruvDimension"
        Me.cmbSkruvDimension.Size = New System.Drawing.Size(66, 21)
        Me.cmbSkruvDimension.TabIndex = 3
        Me.cmbSkruvDimension.Text = "Combo1"
        '
        'chkStam
        '
        Me.chkStam.AutoSize = True
        Me.chkStam.Location = New System.Drawing.Point(82, 21)
        Me.chkStam.Name = "chkStam"
        Me.chkStam.Size = New System.Drawing.Size(50, 17)
        Me.chkStam.TabIndex = 4
        Me.chkStam.Text = "Stam"
        Me.chkStam.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.listResult)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 175)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(173, 140)
        Me.GroupBox2.TabIndex = 43
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Bärförmåga"
        '
        'listResult
        '
        Me.listResult.FormattingEnabled = True
        Me.listResult.Location = New System.Drawing.Point(9, 19)
        Me.listResult.Name = "listResult"
        Me.listResult.Size = New System.Drawing.Size(158, 108)
        Me.listResult.TabIndex = 13
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.InitialImage = CType(resources.GetObject("PictureBox2.InitialImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(191, 182)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(206, 120)
        Me.PictureBox2.TabIndex = 43
        Me.PictureBox2.TabStop = False
        '
        'LinkLabel_88
        '
        Me.LinkLabel_88.AutoSize = True
        Me.LinkLabel_88.Location = New System.Drawing.Point(403, 194)
        Me.LinkLabel_88.Name = "LinkLabel_88"
        Me.LinkLabel_88.Size = New System.Drawing.Size(39, 13)
        Me.LinkLabel_88.TabIndex = 44
        Me.LinkLabel_88.TabStop = True
        Me.LinkLabel_88.Text = "SB 8.8"
        '
        'LinkLabel_109
        '
        Me.LinkLabel_109.AutoSize = True
        Me.LinkLabel_109.Location = New System.Drawing.Point(403, 217)
        Me.LinkLabel_109.Name = "LinkLabel_109"
        Me.LinkLabel_109.Size = New System.Drawing.Size(45, 13)
        Me.LinkLabel_109.TabIndex = 45
        Me.LinkLabel_109.TabStop = True
        Me.LinkLabel_109.Text = "SB 10.9"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(393, 320)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(84, 24)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'dlgSkruvDim
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(489, 356)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.LinkLabel_109)
        Me.Controls.Add(Me.LinkLabel_88)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpPlat)
        Me.Controls.Add(Me.grpSkruvPlassering)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSkruvDim"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Bärförmåga skruv"
        Me.grpSkruvPlassering.ResumeLayout(False)
        Me.grpSkruvPlassering.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPlat.ResumeLayout(False)
        Me.grpPlat.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbSkruvKvalite As System.Windows.Forms.ComboBox
    Friend WithEvents grpSkruvPlassering As System.Windows.Forms.GroupBox
    Friend WithEvents edtp2 As System.Windows.Forms.TextBox
    Friend WithEvents edte2 As System.Windows.Forms.TextBox
    Friend WithEvents edtp1 As System.Windows.Forms.TextBox
    Friend WithEvents edte1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents grpPlat As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPlatKvalite As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents edtt As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkStam As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents listResult As System.Windows.Forms.ListBox
    Friend WithEvents cmbSkruvDimension As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel_88 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_109 As System.Windows.Forms.LinkLabel
    Friend WithEvents chkNormalstora As System.Windows.Forms.CheckBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
