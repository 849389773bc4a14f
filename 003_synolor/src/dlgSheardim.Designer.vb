<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSheardim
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSheardim))
        Me.listShearDim = New System.Windows.Forms.ListBox()
        Me.edtBeta = New System.Windows.Forms.TextBox()
        Me.edtKi = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.cmbSectionToo = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edtAso = New System.Windows.Forms.TextBox()
        Me.rbtnBeta = New System.Windows.Forms.RadioButton()
        Me.rbtnKi = New System.Windows.Forms.RadioButton()
        Me.rbtnAso = New System.Windows.Forms.RadioButton()
        Me.cmbSectionFrom = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'listShearDim
        '
        Me.listShearDim.FormattingEnabled = True
        resources.ApplyResources(Me.listShearDim, "listShearDim")
        Me.listShearDim.Name = "listShearDim"
        '
        'edtBeta
        '
        resources.ApplyResources(Me.edtBeta, "edtBeta")
        Me.edtBeta.Name = "edtBeta"
        '
        'edtKi
        '
        resources.ApplyResources(Me.edtKi, "edtKi")
        Me.edtKi.Name = "edtKi"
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
        'btnAdd
        '
        Me.btnAdd.BackColor = System.Drawing.SystemColors.Control
        Me.btnAdd.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.btnAdd, "btnAdd")
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.btnDelete, "btnDelete")
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'cmbSectionToo
        '
        Me.cmbSectionToo.FormattingEnabled = True
        resources.ApplyResources(Me.cmbSectionToo, "cmbSectionToo")
        Me.cmbSectionToo.Name = "cmbSectionToo"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'edtAso
        '
        resources.ApplyResources(Me.edtAso, "edtAso")
        Me.edtAso.Name = "edtAso"
        '
        'rbtnBeta
        '
        resources.ApplyResources(Me.rbtnBeta, "rbtnBeta")
        Me.rbtnBeta.Name = "rbtnBeta"
        Me.rbtnBeta.TabStop = True
        Me.rbtnBeta.UseVisualStyleBackColor = True
        '
        'rbtnKi
        '
        resources.ApplyResources(Me.rbtnKi, "rbtnKi")
        Me.rbtnKi.Name = "rbtnKi"
        Me.rbtnKi.TabStop = True
        Me.rbtnKi.UseVisualStyleBackColor = True
        '
        'rbtnAso
        '
        resources.ApplyResources(Me.rbtnAso, "rbtnAso")
        Me.rbtnAso.Name = "rbtnAso"
        Me.rbtnAso.TabStop = True
        Me.rbtnAso.UseVisualStyleBackColor = True
        '
        'cmbSectionFrom
        '
        Me.cmbSectionFrom.FormattingEnabled = True
        resources.ApplyResources(Me.cmbSectionFrom, "cmbSectionFrom")
        Me.cmbSectionFrom.Name = "cmbSectionFrom"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cmbSectionFrom)
        Me.GroupBox1.Controls.Add(Me.cmbSectionToo)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.edtKi)
        Me.GroupBox2.Controls.Add(Me.edtBeta)
        Me.GroupBox2.Controls.Add(Me.rbtnAso)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.rbtnKi)
        Me.GroupBox2.Controls.Add(Me.edtAso)
        Me.GroupBox2.Controls.Add(Me.rbtnBeta)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'dlgSheardim
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.listShearDim)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSheardim"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents listShearDim As ListBox
    Friend WithEvents edtBeta As TextBox
    Friend WithEvents edtKi As TextBox
    Friend WithEvents OKButton As Button
    Friend WithEvents btnAdd As Button
    Friend WithEvents btnDelete As Button
    Friend WithEvents cmbSectionToo As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents edtAso As TextBox
    Friend WithEvents rbtnBeta As RadioButton
    Friend WithEvents rbtnKi As RadioButton
    Friend WithEvents rbtnAso As RadioButton
    Friend WithEvents cmbSectionFrom As ComboBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents GroupBox2 As GroupBox
End Class
