<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgMiljo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgMiljo))
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cmbLivslangdsklassUK = New System.Windows.Forms.ComboBox()
        Me.cmbvctekvUK = New System.Windows.Forms.ComboBox()
        Me.cmbEponeringsklassUK = New System.Windows.Forms.ComboBox()
        Me.edtMontagearmering = New System.Windows.Forms.TextBox()
        Me.lblcmUK = New System.Windows.Forms.Label()
        Me.lblwkUK = New System.Windows.Forms.Label()
        Me.lblzetaUK = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmbLivslangdsklassOK = New System.Windows.Forms.ComboBox()
        Me.cmbvctekvOK = New System.Windows.Forms.ComboBox()
        Me.cmbEponeringsklassOk = New System.Windows.Forms.ComboBox()
        Me.lblcmOK = New System.Windows.Forms.Label()
        Me.lblwkOK = New System.Windows.Forms.Label()
        Me.lblzetaOK = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkKorrosionskanslig = New System.Windows.Forms.CheckBox()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Frame2)
        Me.Frame3.Controls.Add(Me.Frame1)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.Controls.Add(Me.Label9)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame3, "Frame3")
        Me.Frame3.Name = "Frame3"
        Me.Frame3.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmbLivslangdsklassUK)
        Me.Frame2.Controls.Add(Me.cmbvctekvUK)
        Me.Frame2.Controls.Add(Me.cmbEponeringsklassUK)
        Me.Frame2.Controls.Add(Me.edtMontagearmering)
        Me.Frame2.Controls.Add(Me.lblcmUK)
        Me.Frame2.Controls.Add(Me.lblwkUK)
        Me.Frame2.Controls.Add(Me.lblzetaUK)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        'cmbLivslangdsklassUK
        '
        Me.cmbLivslangdsklassUK.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLivslangdsklassUK.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbLivslangdsklassUK, "cmbLivslangdsklassUK")
        Me.cmbLivslangdsklassUK.Name = "cmbLivslangdsklassUK"
        '
        'cmbvctekvUK
        '
        Me.cmbvctekvUK.BackColor = System.Drawing.SystemColors.Window
        Me.cmbvctekvUK.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbvctekvUK, "cmbvctekvUK")
        Me.cmbvctekvUK.Name = "cmbvctekvUK"
        '
        'cmbEponeringsklassUK
        '
        Me.cmbEponeringsklassUK.BackColor = System.Drawing.SystemColors.Window
        Me.cmbEponeringsklassUK.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbEponeringsklassUK, "cmbEponeringsklassUK")
        Me.cmbEponeringsklassUK.Name = "cmbEponeringsklassUK"
        '
        'edtMontagearmering
        '
        Me.edtMontagearmering.BackColor = System.Drawing.SystemColors.Window
        Me.edtMontagearmering.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtMontagearmering, "edtMontagearmering")
        Me.edtMontagearmering.Name = "edtMontagearmering"
        '
        'lblcmUK
        '
        Me.lblcmUK.BackColor = System.Drawing.SystemColors.Control
        Me.lblcmUK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcmUK.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblcmUK, "lblcmUK")
        Me.lblcmUK.Name = "lblcmUK"
        '
        'lblwkUK
        '
        Me.lblwkUK.BackColor = System.Drawing.SystemColors.Control
        Me.lblwkUK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblwkUK.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblwkUK, "lblwkUK")
        Me.lblwkUK.Name = "lblwkUK"
        '
        'lblzetaUK
        '
        Me.lblzetaUK.BackColor = System.Drawing.SystemColors.Control
        Me.lblzetaUK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblzetaUK.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblzetaUK, "lblzetaUK")
        Me.lblzetaUK.Name = "lblzetaUK"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.cmbLivslangdsklassOK)
        Me.Frame1.Controls.Add(Me.cmbvctekvOK)
        Me.Frame1.Controls.Add(Me.cmbEponeringsklassOk)
        Me.Frame1.Controls.Add(Me.lblcmOK)
        Me.Frame1.Controls.Add(Me.lblwkOK)
        Me.Frame1.Controls.Add(Me.lblzetaOK)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'cmbLivslangdsklassOK
        '
        Me.cmbLivslangdsklassOK.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLivslangdsklassOK.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbLivslangdsklassOK, "cmbLivslangdsklassOK")
        Me.cmbLivslangdsklassOK.Name = "cmbLivslangdsklassOK"
        '
        'cmbvctekvOK
        '
        Me.cmbvctekvOK.BackColor = System.Drawing.SystemColors.Window
        Me.cmbvctekvOK.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbvctekvOK, "cmbvctekvOK")
        Me.cmbvctekvOK.Name = "cmbvctekvOK"
        '
        'cmbEponeringsklassOk
        '
        Me.cmbEponeringsklassOk.BackColor = System.Drawing.SystemColors.Window
        Me.cmbEponeringsklassOk.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbEponeringsklassOk, "cmbEponeringsklassOk")
        Me.cmbEponeringsklassOk.Name = "cmbEponeringsklassOk"
        '
        'lblcmOK
        '
        Me.lblcmOK.BackColor = System.Drawing.SystemColors.Control
        Me.lblcmOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcmOK.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblcmOK, "lblcmOK")
        Me.lblcmOK.Name = "lblcmOK"
        '
        'lblwkOK
        '
        Me.lblwkOK.BackColor = System.Drawing.SystemColors.Control
        Me.lblwkOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblwkOK.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblwkOK, "lblwkOK")
        Me.lblwkOK.Name = "lblwkOK"
        '
        'lblzetaOK
        '
        Me.lblzetaOK.BackColor = System.Drawing.SystemColors.Control
        Me.lblzetaOK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblzetaOK.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblzetaOK, "lblzetaOK")
        Me.lblzetaOK.Name = "lblzetaOK"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Name = "Label10"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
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
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'chkKorrosionskanslig
        '
        resources.ApplyResources(Me.chkKorrosionskanslig, "chkKorrosionskanslig")
        Me.chkKorrosionskanslig.BackColor = System.Drawing.SystemColors.Control
        Me.chkKorrosionskanslig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkKorrosionskanslig.Name = "chkKorrosionskanslig"
        Me.chkKorrosionskanslig.UseVisualStyleBackColor = True
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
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
        'dlgMiljo
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.chkKorrosionskanslig)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgMiljo"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbLivslangdsklassUK As System.Windows.Forms.ComboBox
    Friend WithEvents cmbvctekvUK As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEponeringsklassUK As System.Windows.Forms.ComboBox
    Friend WithEvents edtMontagearmering As System.Windows.Forms.TextBox
    Friend WithEvents lblcmUK As System.Windows.Forms.Label
    Friend WithEvents lblwkUK As System.Windows.Forms.Label
    Friend WithEvents lblzetaUK As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbLivslangdsklassOK As System.Windows.Forms.ComboBox
    Friend WithEvents cmbvctekvOK As System.Windows.Forms.ComboBox
    Friend WithEvents cmbEponeringsklassOk As System.Windows.Forms.ComboBox
    Friend WithEvents lblcmOK As System.Windows.Forms.Label
    Friend WithEvents lblwkOK As System.Windows.Forms.Label
    Friend WithEvents lblzetaOK As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkKorrosionskanslig As System.Windows.Forms.CheckBox
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
