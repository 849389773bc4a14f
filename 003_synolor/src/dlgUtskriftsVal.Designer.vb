<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgUtskriftsVal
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

	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgUtskriftsVal))
		Me.Frame5 = New System.Windows.Forms.GroupBox()
		Me.chkULS_NEd = New System.Windows.Forms.CheckBox()
		Me.chkSLS_NEd = New System.Windows.Forms.CheckBox()
		Me.chkSLS_MEd = New System.Windows.Forms.CheckBox()
		Me.chkULS_MEd = New System.Windows.Forms.CheckBox()
		Me.Frame4 = New System.Windows.Forms.GroupBox()
		Me.edtAntalSnitt = New System.Windows.Forms.TextBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.chkSkjuvArmeringsBehov = New System.Windows.Forms.CheckBox()
		Me.chkSkjuvKurvor = New System.Windows.Forms.CheckBox()
		Me.Frame1 = New System.Windows.Forms.GroupBox()
		Me.chkBojArmeringsSpec = New System.Windows.Forms.CheckBox()
		Me.chkULSBendingDemand = New System.Windows.Forms.CheckBox()
		Me.OKButton = New System.Windows.Forms.Button()
		Me.Frame5.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.Frame2.SuspendLayout()
		Me.Frame1.SuspendLayout()
		Me.SuspendLayout()
		'
		'Frame5
		'
		Me.Frame5.BackColor = System.Drawing.SystemColors.Control
		Me.Frame5.Controls.Add(Me.chkULS_NEd)
		Me.Frame5.Controls.Add(Me.chkSLS_NEd)
		Me.Frame5.Controls.Add(Me.chkSLS_MEd)
		Me.Frame5.Controls.Add(Me.chkULS_MEd)
		Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Frame5, "Frame5")
		Me.Frame5.Name = "Frame5"
		Me.Frame5.TabStop = False
		'
		'chkULS_NEd
		'
		Me.chkULS_NEd.BackColor = System.Drawing.SystemColors.Control
		Me.chkULS_NEd.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.chkULS_NEd, "chkULS_NEd")
		Me.chkULS_NEd.Name = "chkULS_NEd"
		Me.chkULS_NEd.UseVisualStyleBackColor = True
		'
		'chkSLS_NEd
		'
		Me.chkSLS_NEd.BackColor = System.Drawing.SystemColors.Control
		Me.chkSLS_NEd.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.chkSLS_NEd, "chkSLS_NEd")
		Me.chkSLS_NEd.Name = "chkSLS_NEd"
		Me.chkSLS_NEd.UseVisualStyleBackColor = True
		'
		'chkSLS_MEd
		'
		Me.chkSLS_MEd.BackColor = System.Drawing.SystemColors.Control
		Me.chkSLS_MEd.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.chkSLS_MEd, "chkSLS_MEd")
		Me.chkSLS_MEd.Name = "chkSLS_MEd"
		Me.chkSLS_MEd.UseVisualStyleBackColor = True
		'
		'chkULS_MEd
		'
		Me.chkULS_MEd.BackColor = System.Drawing.SystemColors.Control
		Me.chkULS_MEd.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.chkULS_MEd, "chkULS_MEd")
		Me.chkULS_MEd.Name = "chkULS_MEd"
		Me.chkULS_MEd.UseVisualStyleBackColor = True
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.edtAntalSnitt)
		Me.Frame4.Controls.Add(Me.Label1)
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Frame4, "Frame4")
		Me.Frame4.Name = "Frame4"
		Me.Frame4.TabStop = False
		'
		'edtAntalSnitt
		'
		Me.edtAntalSnitt.BackColor = System.Drawing.SystemColors.Window
		Me.edtAntalSnitt.ForeColor = System.Drawing.SystemColors.WindowText
		resources.ApplyResources(Me.edtAntalSnitt, "edtAntalSnitt")
		Me.edtAntalSnitt.Name = "edtAntalSnitt"
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Label1, "Label1")
		Me.Label1.Name = "Label1"
		'
		'Frame2
		'
		Me.Frame2.BackColor = System.Drawing.SystemColors.Control
		Me.Frame2.Controls.Add(Me.chkSkjuvArmeringsBehov)
		Me.Frame2.Controls.Add(Me.chkSkjuvKurvor)
		Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Frame2, "Frame2")
		Me.Frame2.Name = "Frame2"
		Me.Frame2.TabStop = False
		'
		'chkSkjuvArmeringsBehov
		'
		Me.chkSkjuvArmeringsBehov.BackColor = System.Drawing.SystemColors.Control
		Me.chkSkjuvArmeringsBehov.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.chkSkjuvArmeringsBehov, "chkSkjuvArmeringsBehov")
		Me.chkSkjuvArmeringsBehov.Name = "chkSkjuvArmeringsBehov"
		Me.chkSkjuvArmeringsBehov.UseVisualStyleBackColor = True
		'
		'chkSkjuvKurvor
		'
		Me.chkSkjuvKurvor.BackColor = System.Drawing.SystemColors.Control
		Me.chkSkjuvKurvor.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.chkSkjuvKurvor, "chkSkjuvKurvor")
		Me.chkSkjuvKurvor.Name = "chkSkjuvKurvor"
		Me.chkSkjuvKurvor.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.chkBojArmeringsSpec)
		Me.Frame1.Controls.Add(Me.chkULSBendingDemand)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.Frame1, "Frame1")
		Me.Frame1.Name = "Frame1"
		Me.Frame1.TabStop = False
		'
		'chkBojArmeringsSpec
		'
		Me.chkBojArmeringsSpec.BackColor = System.Drawing.SystemColors.Control
		Me.chkBojArmeringsSpec.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.chkBojArmeringsSpec, "chkBojArmeringsSpec")
		Me.chkBojArmeringsSpec.Name = "chkBojArmeringsSpec"
		Me.chkBojArmeringsSpec.UseVisualStyleBackColor = True
		'
		'chkULSBendingDemand
		'
		Me.chkULSBendingDemand.BackColor = System.Drawing.SystemColors.Control
		Me.chkULSBendingDemand.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.chkULSBendingDemand, "chkULSBendingDemand")
		Me.chkULSBendingDemand.Name = "chkULSBendingDemand"
		Me.chkULSBendingDemand.UseVisualStyleBackColor = True
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		resources.ApplyResources(Me.OKButton, "OKButton")
		Me.OKButton.Name = "OKButton"
		Me.OKButton.UseVisualStyleBackColor = True
		'
		'dlgUtskriftsVal
		'
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.OKButton
		resources.ApplyResources(Me, "$this")
		Me.Controls.Add(Me.Frame5)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.Frame2)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.OKButton)
		Me.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dlgUtskriftsVal"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.Frame5.ResumeLayout(False)
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.Frame2.ResumeLayout(False)
		Me.Frame1.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents chkULS_MEd As System.Windows.Forms.CheckBox
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents edtAntalSnitt As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSkjuvArmeringsBehov As System.Windows.Forms.CheckBox
    Friend WithEvents chkSkjuvKurvor As System.Windows.Forms.CheckBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBojArmeringsSpec As System.Windows.Forms.CheckBox
    Friend WithEvents chkULSBendingDemand As System.Windows.Forms.CheckBox
    Friend WithEvents chkULS_NEd As System.Windows.Forms.CheckBox
    Friend WithEvents chkSLS_NEd As System.Windows.Forms.CheckBox
    Friend WithEvents chkSLS_MEd As System.Windows.Forms.CheckBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
