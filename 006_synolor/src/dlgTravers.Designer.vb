Partial Class dlgTravers
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents edtStep As System.Windows.Forms.TextBox
	Friend WithEvents edtStop As System.Windows.Forms.TextBox
	Friend WithEvents edtStart As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents btnBacka As System.Windows.Forms.Button
	Friend WithEvents OKButton As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtStep = New System.Windows.Forms.TextBox()
        Me.edtStop = New System.Windows.Forms.TextBox()
        Me.edtStart = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtStep)
        Me.Frame1.Controls.Add(Me.edtStop)
        Me.Frame1.Controls.Add(Me.edtStart)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(106, 106)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Traversplacering"
        '
        'edtStep
        '
        Me.edtStep.BackColor = System.Drawing.SystemColors.Window
        Me.edtStep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtStep.Location = New System.Drawing.Point(49, 73)
        Me.edtStep.Name = "edtStep"
        Me.edtStep.Size = New System.Drawing.Size(50, 20)
        Me.edtStep.TabIndex = 3
        Me.edtStep.Text = "Text3"
        Me.edtStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtStop
        '
        Me.edtStop.BackColor = System.Drawing.SystemColors.Window
        Me.edtStop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtStop.Location = New System.Drawing.Point(49, 49)
        Me.edtStop.Name = "edtStop"
        Me.edtStop.Size = New System.Drawing.Size(50, 20)
        Me.edtStop.TabIndex = 2
        Me.edtStop.Text = "Text2"
        Me.edtStop.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtStart
        '
        Me.edtStart.BackColor = System.Drawing.SystemColors.Window
        Me.edtStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtStart.Location = New System.Drawing.Point(49, 24)
        Me.edtStart.Name = "edtStart"
        Me.edtStart.Size = New System.Drawing.Size(50, 20)
        Me.edtStart.TabIndex = 1
        Me.edtStart.Text = "Text1"
        Me.edtStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Steg"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Stop"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Start"
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(12, 121)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 4
        Me.btnBacka.Text = "Cancel"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(99, 121)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgTravers
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(195, 155)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTravers"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Travers"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
