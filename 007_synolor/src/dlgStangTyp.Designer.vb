<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgStangTyp
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> _
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Form_Initialize()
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
	Friend WithEvents OKButton As System.Windows.Forms.Button
	Friend WithEvents cmbStangTyp As System.Windows.Forms.ComboBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgStangTyp))
		Me.OKButton = New System.Windows.Forms.Button()
		Me.cmbStangTyp = New System.Windows.Forms.ComboBox()
		Me.SuspendLayout()
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(28, 43)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.Size = New System.Drawing.Size(84, 24)
		Me.OKButton.TabIndex = 0
		Me.OKButton.Text = "&Stäng"
		Me.OKButton.UseVisualStyleBackColor = True
		'
		'cmbStangTyp
		'
		Me.cmbStangTyp.BackColor = System.Drawing.SystemColors.Window
		Me.cmbStangTyp.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbStangTyp.Location = New System.Drawing.Point(12, 12)
		Me.cmbStangTyp.Name = "cmbStangTyp"
		Me.cmbStangTyp.Size = New System.Drawing.Size(98, 21)
		Me.cmbStangTyp.TabIndex = 1
		Me.cmbStangTyp.Text = "Combo1"
		'
		'dlgStangTyp
		'
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.OKButton
		Me.ClientSize = New System.Drawing.Size(124, 79)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.cmbStangTyp)
		Me.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dlgStangTyp"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Stangtyp"
		Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
