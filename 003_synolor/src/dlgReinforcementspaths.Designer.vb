<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgReinforcementspaths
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgReinforcementspaths))
        Me.listPaths = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.listFatigue = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.listSLS = New System.Windows.Forms.ListBox()
        Me.listULSShear = New System.Windows.Forms.ListBox()
        Me.listULSBending = New System.Windows.Forms.ListBox()
        Me.edtPath = New System.Windows.Forms.TextBox()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.rbtnBendingAverage = New System.Windows.Forms.RadioButton()
        Me.rbtnBendingMax = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkShearResultant = New System.Windows.Forms.CheckBox()
        Me.rbtnShearAverage = New System.Windows.Forms.RadioButton()
        Me.rbtnShearMax = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.chkBendingEdited = New System.Windows.Forms.CheckBox()
        Me.frameEdited = New System.Windows.Forms.GroupBox()
        Me.chkShearEdited = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.frameEdited.SuspendLayout()
        Me.SuspendLayout()
        '
        'listPaths
        '
        Me.listPaths.FormattingEnabled = True
        resources.ApplyResources(Me.listPaths, "listPaths")
        Me.listPaths.Name = "listPaths"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.listFatigue)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.listSLS)
        Me.GroupBox1.Controls.Add(Me.listULSShear)
        Me.GroupBox1.Controls.Add(Me.listULSBending)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'listFatigue
        '
        Me.listFatigue.FormattingEnabled = True
        resources.ApplyResources(Me.listFatigue, "listFatigue")
        Me.listFatigue.Name = "listFatigue"
        Me.listFatigue.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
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
        'listSLS
        '
        Me.listSLS.FormattingEnabled = True
        resources.ApplyResources(Me.listSLS, "listSLS")
        Me.listSLS.Name = "listSLS"
        Me.listSLS.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'listULSShear
        '
        Me.listULSShear.FormattingEnabled = True
        resources.ApplyResources(Me.listULSShear, "listULSShear")
        Me.listULSShear.Name = "listULSShear"
        Me.listULSShear.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'listULSBending
        '
        Me.listULSBending.FormattingEnabled = True
        resources.ApplyResources(Me.listULSBending, "listULSBending")
        Me.listULSBending.Name = "listULSBending"
        Me.listULSBending.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        '
        'edtPath
        '
        resources.ApplyResources(Me.edtPath, "edtPath")
        Me.edtPath.Name = "edtPath"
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
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbtnBendingAverage)
        Me.GroupBox2.Controls.Add(Me.rbtnBendingMax)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'rbtnBendingAverage
        '
        resources.ApplyResources(Me.rbtnBendingAverage, "rbtnBendingAverage")
        Me.rbtnBendingAverage.Name = "rbtnBendingAverage"
        Me.rbtnBendingAverage.TabStop = True
        Me.rbtnBendingAverage.UseVisualStyleBackColor = True
        '
        'rbtnBendingMax
        '
        resources.ApplyResources(Me.rbtnBendingMax, "rbtnBendingMax")
        Me.rbtnBendingMax.Name = "rbtnBendingMax"
        Me.rbtnBendingMax.TabStop = True
        Me.rbtnBendingMax.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkShearResultant)
        Me.GroupBox3.Controls.Add(Me.rbtnShearAverage)
        Me.GroupBox3.Controls.Add(Me.rbtnShearMax)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'chkShearResultant
        '
        resources.ApplyResources(Me.chkShearResultant, "chkShearResultant")
        Me.chkShearResultant.Name = "chkShearResultant"
        Me.chkShearResultant.UseVisualStyleBackColor = True
        '
        'rbtnShearAverage
        '
        resources.ApplyResources(Me.rbtnShearAverage, "rbtnShearAverage")
        Me.rbtnShearAverage.Name = "rbtnShearAverage"
        Me.rbtnShearAverage.TabStop = True
        Me.rbtnShearAverage.UseVisualStyleBackColor = True
        '
        'rbtnShearMax
        '
        resources.ApplyResources(Me.rbtnShearMax, "rbtnShearMax")
        Me.rbtnShearMax.Name = "rbtnShearMax"
        Me.rbtnShearMax.TabStop = True
        Me.rbtnShearMax.UseVisualStyleBackColor = True
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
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
        'chkBendingEdited
        '
        resources.ApplyResources(Me.chkBendingEdited, "chkBendingEdited")
        Me.chkBendingEdited.Name = "chkBendingEdited"
        Me.chkBendingEdited.UseVisualStyleBackColor = True
        '
        'frameEdited
        '
        Me.frameEdited.Controls.Add(Me.chkShearEdited)
        Me.frameEdited.Controls.Add(Me.chkBendingEdited)
        resources.ApplyResources(Me.frameEdited, "frameEdited")
        Me.frameEdited.Name = "frameEdited"
        Me.frameEdited.TabStop = False
        '
        'chkShearEdited
        '
        resources.ApplyResources(Me.chkShearEdited, "chkShearEdited")
        Me.chkShearEdited.Name = "chkShearEdited"
        Me.chkShearEdited.UseVisualStyleBackColor = True
        '
        'dlgReinforcementspaths
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.frameEdited)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.edtPath)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.listPaths)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgReinforcementspaths"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.frameEdited.ResumeLayout(False)
        Me.frameEdited.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents listPaths As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents listSLS As System.Windows.Forms.ListBox
    Friend WithEvents listULSShear As System.Windows.Forms.ListBox
    Friend WithEvents listULSBending As System.Windows.Forms.ListBox
    Friend WithEvents edtPath As System.Windows.Forms.TextBox
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnBendingAverage As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnBendingMax As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnShearAverage As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnShearMax As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As Label
    Friend WithEvents listFatigue As ListBox
    Friend WithEvents btnAdd As Button
    Friend WithEvents btnDelete As Button
    Friend WithEvents chkBendingEdited As CheckBox
    Friend WithEvents frameEdited As GroupBox
    Friend WithEvents chkShearEdited As CheckBox
    Friend WithEvents chkShearResultant As CheckBox
End Class
