<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgStang
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents btnDiagram As System.Windows.Forms.Button
	Friend WithEvents cmbStangTyp As System.Windows.Forms.ComboBox
	Friend WithEvents cmbRandvillkor As System.Windows.Forms.ComboBox
	Friend WithEvents OKButton As System.Windows.Forms.Button
	Friend WithEvents imlToolbarIcons As System.Windows.Forms.ImageList
	Friend WithEvents tbToolBar_Btn0 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbToolBar_Btn1 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbToolBar_Btn2 As System.Windows.Forms.ToolBarButton
	Friend WithEvents tbToolBar_Btn3 As System.Windows.Forms.ToolBarButton
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgStang))
        Me.btnDiagram = New System.Windows.Forms.Button()
        Me.cmbStangTyp = New System.Windows.Forms.ComboBox()
        Me.cmbRandvillkor = New System.Windows.Forms.ComboBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnDiagram
        '
        Me.btnDiagram.BackColor = System.Drawing.SystemColors.Control
        Me.btnDiagram.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDiagram.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDiagram.Location = New System.Drawing.Point(12, 72)
        Me.btnDiagram.Name = "btnDiagram"
        Me.btnDiagram.Size = New System.Drawing.Size(84, 24)
        Me.btnDiagram.TabIndex = 4
        Me.btnDiagram.Text = "Visa diagram"
        Me.btnDiagram.UseVisualStyleBackColor = True
        '
        'cmbStangTyp
        '
        Me.cmbStangTyp.BackColor = System.Drawing.SystemColors.Window
        Me.cmbStangTyp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbStangTyp.Location = New System.Drawing.Point(96, 25)
        Me.cmbStangTyp.Name = "cmbStangTyp"
        Me.cmbStangTyp.Size = New System.Drawing.Size(90, 21)
        Me.cmbStangTyp.TabIndex = 3
        Me.cmbStangTyp.Text = "Combo2"
        '
        'cmbRandvillkor
        '
        Me.cmbRandvillkor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRandvillkor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbRandvillkor.Location = New System.Drawing.Point(7, 25)
        Me.cmbRandvillkor.Name = "cmbRandvillkor"
        Me.cmbRandvillkor.Size = New System.Drawing.Size(58, 21)
        Me.cmbRandvillkor.TabIndex = 2
        Me.cmbRandvillkor.Text = "Combo1"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(102, 72)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'imlToolbarIcons
        '
        Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlToolbarIcons.Images.SetKeyName(0, "New")
        Me.imlToolbarIcons.Images.SetKeyName(1, "PunktKraft")
        Me.imlToolbarIcons.Images.SetKeyName(2, "MomentKraft")
        Me.imlToolbarIcons.Images.SetKeyName(3, "UtbreddKraft")
        Me.imlToolbarIcons.Images.SetKeyName(4, "TrapetsKraft")
        Me.imlToolbarIcons.Images.SetKeyName(5, "Open")
        Me.imlToolbarIcons.Images.SetKeyName(6, "Save")
        Me.imlToolbarIcons.Images.SetKeyName(7, "Print")
        Me.imlToolbarIcons.Images.SetKeyName(8, "Guiden")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(93, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Stångtyp"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Randvillkor"
        '
        'dlgStang
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(198, 108)
        Me.Controls.Add(Me.btnDiagram)
        Me.Controls.Add(Me.cmbStangTyp)
        Me.Controls.Add(Me.cmbRandvillkor)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgStang"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Stång"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
