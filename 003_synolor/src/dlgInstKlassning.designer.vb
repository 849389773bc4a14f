<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgInstKlassning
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgInstKlassning))
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.edtBnew_bending = New System.Windows.Forms.TextBox()
        Me.edtAnew_bending = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.edtBFaktor = New System.Windows.Forms.TextBox()
        Me.edtAFaktor = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.lblBref = New System.Windows.Forms.Label()
        Me.lblAref = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.edtBnew_shear = New System.Windows.Forms.TextBox()
        Me.edtAnew_shear = New System.Windows.Forms.TextBox()
        Me.chkTrafficLoadsIncluded = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chkBLoadComb = New System.Windows.Forms.CheckBox()
        Me.chkALoadComb = New System.Windows.Forms.CheckBox()
        Me.chkClassification = New System.Windows.Forms.CheckBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        resources.ApplyResources(Me.Frame3, "Frame3")
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.GroupBox4)
        Me.Frame3.Controls.Add(Me.chkTrafficLoadsIncluded)
        Me.Frame3.Controls.Add(Me.GroupBox3)
        Me.Frame3.Controls.Add(Me.chkClassification)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Name = "Frame3"
        Me.Frame3.TabStop = False
        '
        'GroupBox4
        '
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Controls.Add(Me.Frame8)
        Me.GroupBox4.Controls.Add(Me.GroupBox1)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.Frame7)
        Me.GroupBox4.Controls.Add(Me.GroupBox2)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'Frame8
        '
        resources.ApplyResources(Me.Frame8, "Frame8")
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.edtBnew_bending)
        Me.Frame8.Controls.Add(Me.edtAnew_bending)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Name = "Frame8"
        Me.Frame8.TabStop = False
        '
        'edtBnew_bending
        '
        resources.ApplyResources(Me.edtBnew_bending, "edtBnew_bending")
        Me.edtBnew_bending.BackColor = System.Drawing.SystemColors.Window
        Me.edtBnew_bending.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBnew_bending.Name = "edtBnew_bending"
        '
        'edtAnew_bending
        '
        resources.ApplyResources(Me.edtAnew_bending, "edtAnew_bending")
        Me.edtAnew_bending.BackColor = System.Drawing.SystemColors.Window
        Me.edtAnew_bending.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAnew_bending.Name = "edtAnew_bending"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.edtBFaktor)
        Me.GroupBox1.Controls.Add(Me.edtAFaktor)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'edtBFaktor
        '
        resources.ApplyResources(Me.edtBFaktor, "edtBFaktor")
        Me.edtBFaktor.BackColor = System.Drawing.SystemColors.Window
        Me.edtBFaktor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBFaktor.Name = "edtBFaktor"
        '
        'edtAFaktor
        '
        resources.ApplyResources(Me.edtAFaktor, "edtAFaktor")
        Me.edtAFaktor.BackColor = System.Drawing.SystemColors.Window
        Me.edtAFaktor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAFaktor.Name = "edtAFaktor"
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
        'Frame7
        '
        resources.ApplyResources(Me.Frame7, "Frame7")
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.lblBref)
        Me.Frame7.Controls.Add(Me.lblAref)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Name = "Frame7"
        Me.Frame7.TabStop = False
        '
        'lblBref
        '
        resources.ApplyResources(Me.lblBref, "lblBref")
        Me.lblBref.BackColor = System.Drawing.SystemColors.Control
        Me.lblBref.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBref.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBref.Name = "lblBref"
        '
        'lblAref
        '
        resources.ApplyResources(Me.lblAref, "lblAref")
        Me.lblAref.BackColor = System.Drawing.SystemColors.Control
        Me.lblAref.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAref.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAref.Name = "lblAref"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.edtBnew_shear)
        Me.GroupBox2.Controls.Add(Me.edtAnew_shear)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'edtBnew_shear
        '
        resources.ApplyResources(Me.edtBnew_shear, "edtBnew_shear")
        Me.edtBnew_shear.BackColor = System.Drawing.SystemColors.Window
        Me.edtBnew_shear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBnew_shear.Name = "edtBnew_shear"
        '
        'edtAnew_shear
        '
        resources.ApplyResources(Me.edtAnew_shear, "edtAnew_shear")
        Me.edtAnew_shear.BackColor = System.Drawing.SystemColors.Window
        Me.edtAnew_shear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAnew_shear.Name = "edtAnew_shear"
        '
        'chkTrafficLoadsIncluded
        '
        resources.ApplyResources(Me.chkTrafficLoadsIncluded, "chkTrafficLoadsIncluded")
        Me.chkTrafficLoadsIncluded.Name = "chkTrafficLoadsIncluded"
        Me.chkTrafficLoadsIncluded.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.chkBLoadComb)
        Me.GroupBox3.Controls.Add(Me.chkALoadComb)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'chkBLoadComb
        '
        resources.ApplyResources(Me.chkBLoadComb, "chkBLoadComb")
        Me.chkBLoadComb.Name = "chkBLoadComb"
        Me.chkBLoadComb.UseVisualStyleBackColor = True
        '
        'chkALoadComb
        '
        resources.ApplyResources(Me.chkALoadComb, "chkALoadComb")
        Me.chkALoadComb.Name = "chkALoadComb"
        Me.chkALoadComb.UseVisualStyleBackColor = True
        '
        'chkClassification
        '
        resources.ApplyResources(Me.chkClassification, "chkClassification")
        Me.chkClassification.Name = "chkClassification"
        Me.chkClassification.UseVisualStyleBackColor = True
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
        'dlgInstKlassning
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgInstKlassning"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
    Friend WithEvents edtBnew_bending As System.Windows.Forms.TextBox
    Friend WithEvents edtAnew_bending As System.Windows.Forms.TextBox
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblBref As System.Windows.Forms.Label
    Friend WithEvents lblAref As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkClassification As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtBFaktor As System.Windows.Forms.TextBox
    Friend WithEvents edtAFaktor As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents edtBnew_shear As System.Windows.Forms.TextBox
    Friend WithEvents edtAnew_shear As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkBLoadComb As System.Windows.Forms.CheckBox
    Friend WithEvents chkALoadComb As System.Windows.Forms.CheckBox
    Friend WithEvents chkTrafficLoadsIncluded As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
