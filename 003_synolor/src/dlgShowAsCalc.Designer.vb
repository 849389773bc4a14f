<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgShowAsCalc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgShowAsCalc))
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.edtAmountStep = New System.Windows.Forms.TextBox()
        Me.rbtnShear = New System.Windows.Forms.RadioButton()
        Me.rbtnBending = New System.Windows.Forms.RadioButton()
        Me.frameBending = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkSLSCrackWidth_max = New System.Windows.Forms.CheckBox()
        Me.chkSLSCrackWidth_min = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkULSBending_max = New System.Windows.Forms.CheckBox()
        Me.chkULSBending_min = New System.Windows.Forms.CheckBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.listShapes = New System.Windows.Forms.ListBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.rbtnyz = New System.Windows.Forms.RadioButton()
        Me.rbtnxz = New System.Windows.Forms.RadioButton()
        Me.rbtnxy = New System.Windows.Forms.RadioButton()
        Me.GroupBox3.SuspendLayout()
        Me.frameBending.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.btnBacka, "btnBacka")
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.UseVisualStyleBackColor = True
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
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.edtAmountStep)
        Me.GroupBox3.Controls.Add(Me.rbtnShear)
        Me.GroupBox3.Controls.Add(Me.rbtnBending)
        Me.GroupBox3.Controls.Add(Me.frameBending)
        Me.GroupBox3.Controls.Add(Me.ListBox1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'edtAmountStep
        '
        resources.ApplyResources(Me.edtAmountStep, "edtAmountStep")
        Me.edtAmountStep.Name = "edtAmountStep"
        '
        'rbtnShear
        '
        resources.ApplyResources(Me.rbtnShear, "rbtnShear")
        Me.rbtnShear.Name = "rbtnShear"
        Me.rbtnShear.TabStop = True
        Me.rbtnShear.UseVisualStyleBackColor = True
        '
        'rbtnBending
        '
        resources.ApplyResources(Me.rbtnBending, "rbtnBending")
        Me.rbtnBending.Name = "rbtnBending"
        Me.rbtnBending.TabStop = True
        Me.rbtnBending.UseVisualStyleBackColor = True
        '
        'frameBending
        '
        Me.frameBending.Controls.Add(Me.GroupBox2)
        Me.frameBending.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.frameBending, "frameBending")
        Me.frameBending.Name = "frameBending"
        Me.frameBending.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkSLSCrackWidth_max)
        Me.GroupBox2.Controls.Add(Me.chkSLSCrackWidth_min)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkSLSCrackWidth_max
        '
        resources.ApplyResources(Me.chkSLSCrackWidth_max, "chkSLSCrackWidth_max")
        Me.chkSLSCrackWidth_max.Name = "chkSLSCrackWidth_max"
        Me.chkSLSCrackWidth_max.UseVisualStyleBackColor = True
        '
        'chkSLSCrackWidth_min
        '
        resources.ApplyResources(Me.chkSLSCrackWidth_min, "chkSLSCrackWidth_min")
        Me.chkSLSCrackWidth_min.Name = "chkSLSCrackWidth_min"
        Me.chkSLSCrackWidth_min.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkULSBending_max)
        Me.GroupBox1.Controls.Add(Me.chkULSBending_min)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'chkULSBending_max
        '
        resources.ApplyResources(Me.chkULSBending_max, "chkULSBending_max")
        Me.chkULSBending_max.Name = "chkULSBending_max"
        Me.chkULSBending_max.UseVisualStyleBackColor = True
        '
        'chkULSBending_min
        '
        resources.ApplyResources(Me.chkULSBending_min, "chkULSBending_min")
        Me.chkULSBending_min.Name = "chkULSBending_min"
        Me.chkULSBending_min.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.Name = "ListBox1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.listShapes)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'listShapes
        '
        Me.listShapes.FormattingEnabled = True
        resources.ApplyResources(Me.listShapes, "listShapes")
        Me.listShapes.Name = "listShapes"
        Me.listShapes.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.rbtnyz)
        Me.GroupBox5.Controls.Add(Me.rbtnxz)
        Me.GroupBox5.Controls.Add(Me.rbtnxy)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'rbtnyz
        '
        resources.ApplyResources(Me.rbtnyz, "rbtnyz")
        Me.rbtnyz.Name = "rbtnyz"
        Me.rbtnyz.TabStop = True
        Me.rbtnyz.UseVisualStyleBackColor = True
        '
        'rbtnxz
        '
        resources.ApplyResources(Me.rbtnxz, "rbtnxz")
        Me.rbtnxz.Name = "rbtnxz"
        Me.rbtnxz.TabStop = True
        Me.rbtnxz.UseVisualStyleBackColor = True
        '
        'rbtnxy
        '
        resources.ApplyResources(Me.rbtnxy, "rbtnxy")
        Me.rbtnxy.Name = "rbtnxy"
        Me.rbtnxy.TabStop = True
        Me.rbtnxy.UseVisualStyleBackColor = True
        '
        '$this
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.GroupBox3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgShowAsCalc"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.frameBending.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents listShapes As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnyz As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnxz As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnxy As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnShear As System.Windows.Forms.RadioButton
    Friend WithEvents frameBending As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkSLSCrackWidth_max As System.Windows.Forms.CheckBox
    Friend WithEvents chkSLSCrackWidth_min As System.Windows.Forms.CheckBox
    Friend WithEvents rbtnBending As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkULSBending_max As System.Windows.Forms.CheckBox
    Friend WithEvents chkULSBending_min As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edtAmountStep As System.Windows.Forms.TextBox
End Class
