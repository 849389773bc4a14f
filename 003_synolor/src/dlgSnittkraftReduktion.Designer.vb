<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlgSnittkraftReduktion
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSnittkraftReduktion))
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.edtUpplagsBredd = New System.Windows.Forms.TextBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.btnShear_None = New System.Windows.Forms.RadioButton()
        Me.btnShear_ElementEdge = New System.Windows.Forms.RadioButton()
        Me.btnShear_SupportEdge = New System.Windows.Forms.RadioButton()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.btnMoment_None = New System.Windows.Forms.RadioButton()
        Me.btnMoment_ElementEdge = New System.Windows.Forms.RadioButton()
        Me.btnMoment_SupportEdge = New System.Windows.Forms.RadioButton()
        Me.btnMoment_RB8 = New System.Windows.Forms.RadioButton()
        Me.listSupport = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        resources.ApplyResources(Me.OKButton, "OKButton")
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Name = "OKButton"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'btnBacka
        '
        resources.ApplyResources(Me.btnBacka, "btnBacka")
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'Frame3
        '
        resources.ApplyResources(Me.Frame3, "Frame3")
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.edtUpplagsBredd)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Name = "Frame3"
        Me.Frame3.TabStop = False
        '
        'edtUpplagsBredd
        '
        resources.ApplyResources(Me.edtUpplagsBredd, "edtUpplagsBredd")
        Me.edtUpplagsBredd.BackColor = System.Drawing.SystemColors.Window
        Me.edtUpplagsBredd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtUpplagsBredd.Name = "edtUpplagsBredd"
        '
        'Frame2
        '
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.btnShear_None)
        Me.Frame2.Controls.Add(Me.btnShear_ElementEdge)
        Me.Frame2.Controls.Add(Me.btnShear_SupportEdge)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        'btnShear_None
        '
        resources.ApplyResources(Me.btnShear_None, "btnShear_None")
        Me.btnShear_None.BackColor = System.Drawing.SystemColors.Control
        Me.btnShear_None.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnShear_None.Name = "btnShear_None"
        Me.btnShear_None.UseVisualStyleBackColor = True
        '
        'btnShear_ElementEdge
        '
        resources.ApplyResources(Me.btnShear_ElementEdge, "btnShear_ElementEdge")
        Me.btnShear_ElementEdge.BackColor = System.Drawing.SystemColors.Control
        Me.btnShear_ElementEdge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnShear_ElementEdge.Name = "btnShear_ElementEdge"
        Me.btnShear_ElementEdge.UseVisualStyleBackColor = True
        '
        'btnShear_SupportEdge
        '
        resources.ApplyResources(Me.btnShear_SupportEdge, "btnShear_SupportEdge")
        Me.btnShear_SupportEdge.BackColor = System.Drawing.SystemColors.Control
        Me.btnShear_SupportEdge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnShear_SupportEdge.Name = "btnShear_SupportEdge"
        Me.btnShear_SupportEdge.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.btnMoment_None)
        Me.Frame1.Controls.Add(Me.btnMoment_ElementEdge)
        Me.Frame1.Controls.Add(Me.btnMoment_SupportEdge)
        Me.Frame1.Controls.Add(Me.btnMoment_RB8)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'btnMoment_None
        '
        resources.ApplyResources(Me.btnMoment_None, "btnMoment_None")
        Me.btnMoment_None.BackColor = System.Drawing.SystemColors.Control
        Me.btnMoment_None.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoment_None.Name = "btnMoment_None"
        Me.btnMoment_None.UseVisualStyleBackColor = True
        '
        'btnMoment_ElementEdge
        '
        resources.ApplyResources(Me.btnMoment_ElementEdge, "btnMoment_ElementEdge")
        Me.btnMoment_ElementEdge.BackColor = System.Drawing.SystemColors.Control
        Me.btnMoment_ElementEdge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoment_ElementEdge.Name = "btnMoment_ElementEdge"
        Me.btnMoment_ElementEdge.UseVisualStyleBackColor = True
        '
        'btnMoment_SupportEdge
        '
        resources.ApplyResources(Me.btnMoment_SupportEdge, "btnMoment_SupportEdge")
        Me.btnMoment_SupportEdge.BackColor = System.Drawing.SystemColors.Control
        Me.btnMoment_SupportEdge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoment_SupportEdge.Name = "btnMoment_SupportEdge"
        Me.btnMoment_SupportEdge.UseVisualStyleBackColor = True
        '
        'btnMoment_RB8
        '
        resources.ApplyResources(Me.btnMoment_RB8, "btnMoment_RB8")
        Me.btnMoment_RB8.BackColor = System.Drawing.SystemColors.Control
        Me.btnMoment_RB8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoment_RB8.Name = "btnMoment_RB8"
        Me.btnMoment_RB8.UseVisualStyleBackColor = True
        '
        'listSupport
        '
        resources.ApplyResources(Me.listSupport, "listSupport")
        Me.listSupport.BackColor = System.Drawing.SystemColors.Window
        Me.listSupport.ForeColor = System.Drawing.SystemColors.WindowText
        Me.listSupport.Name = "listSupport"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'dlgSnittkraftReduktion
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.Controls.Add(Me.listSupport)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSnittkraftReduktion"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents edtUpplagsBredd As System.Windows.Forms.TextBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnShear_None As System.Windows.Forms.RadioButton
    Friend WithEvents btnShear_ElementEdge As System.Windows.Forms.RadioButton
    Friend WithEvents btnShear_SupportEdge As System.Windows.Forms.RadioButton
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnMoment_None As System.Windows.Forms.RadioButton
    Friend WithEvents btnMoment_ElementEdge As System.Windows.Forms.RadioButton
    Friend WithEvents btnMoment_SupportEdge As System.Windows.Forms.RadioButton
    Friend WithEvents btnMoment_RB8 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents listSupport As ListBox
End Class
