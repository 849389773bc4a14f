<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGrunddata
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
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents edtNoOfSections As System.Windows.Forms.TextBox
    Friend WithEvents edtLength As System.Windows.Forms.TextBox
    Friend WithEvents chkGeometri As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSLSCrackWidth As System.Windows.Forms.CheckBox
    Friend WithEvents chkSLSCrackControl As System.Windows.Forms.CheckBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgGrunddata))
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.edtNoOfSections = New System.Windows.Forms.TextBox()
        Me.edtLength = New System.Windows.Forms.TextBox()
        Me.chkGeometri = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.chkSLSCrackWidth = New System.Windows.Forms.CheckBox()
        Me.chkSLSCrackControl = New System.Windows.Forms.CheckBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.Frame4.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.edtNoOfSections)
        Me.Frame4.Controls.Add(Me.edtLength)
        Me.Frame4.Controls.Add(Me.chkGeometri)
        Me.Frame4.Controls.Add(Me.Label1)
        Me.Frame4.Controls.Add(Me.Label2)
        Me.Frame4.Controls.Add(Me.Label3)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame4, "Frame4")
        Me.Frame4.Name = "Frame4"
        Me.Frame4.TabStop = False
        '
        'edtNoOfSections
        '
        Me.edtNoOfSections.BackColor = System.Drawing.SystemColors.Window
        Me.edtNoOfSections.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtNoOfSections, "edtAntalSnitt")
        Me.edtNoOfSections.Name = "edtAntalSnitt"
        '
        'edtLength
        '
        Me.edtLength.BackColor = System.Drawing.SystemColors.Window
        Me.edtLength.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtLength, "edtLengd")
        Me.edtLength.Name = "edtLengd"
        '
        'chkGeometri
        '
        resources.ApplyResources(Me.chkGeometri, "chkGeometri")
        Me.chkGeometri.BackColor = System.Drawing.SystemColors.Control
        Me.chkGeometri.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGeometri.Name = "chkGeometri"
        Me.chkGeometri.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkSLSCrackWidth)
        Me.Frame1.Controls.Add(Me.chkSLSCrackControl)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'chkSLSCrackWidth
        '
        resources.ApplyResources(Me.chkSLSCrackWidth, "chkKrafterVB")
        Me.chkSLSCrackWidth.BackColor = System.Drawing.SystemColors.Control
        Me.chkSLSCrackWidth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSLSCrackWidth.Name = "chkKrafterVB"
        Me.chkSLSCrackWidth.UseVisualStyleBackColor = True
        '
        'chkSLSCrackControl
        '
        resources.ApplyResources(Me.chkSLSCrackControl, "chkKrafterVA")
        Me.chkSLSCrackControl.BackColor = System.Drawing.SystemColors.Control
        Me.chkSLSCrackControl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSLSCrackControl.Name = "chkKrafterVA"
        Me.chkSLSCrackControl.UseVisualStyleBackColor = True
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
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.btnBacka, "btnBacka")
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'dlgGrunddata
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnBacka)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGrunddata"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
