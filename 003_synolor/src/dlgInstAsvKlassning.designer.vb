<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgInstAsvKlassning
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgInstAsvKlassning))
        Me.btnVisa = New System.Windows.Forms.Button()
        Me.frameTackKurva = New System.Windows.Forms.GroupBox()
        Me.chkSkjuvTackKurva = New System.Windows.Forms.CheckBox()
        Me.frameBehovsKurvor = New System.Windows.Forms.GroupBox()
        Me.chkSkjuvKurvaMax = New System.Windows.Forms.CheckBox()
        Me.chkSkjuvKurvaLinjer = New System.Windows.Forms.CheckBox()
        Me.chkSkjuvKurvaMedel = New System.Windows.Forms.CheckBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.listVisaLinjer = New System.Windows.Forms.ListBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.lblAref = New System.Windows.Forms.Label()
        Me.lblBref = New System.Windows.Forms.Label()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.edtAnew = New System.Windows.Forms.TextBox()
        Me.edtBnew = New System.Windows.Forms.TextBox()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.chkVisaA = New System.Windows.Forms.CheckBox()
        Me.chkVisaB = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.frameTackKurva.SuspendLayout()
        Me.frameBehovsKurvor.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnVisa
        '
        Me.btnVisa.BackColor = System.Drawing.SystemColors.Control
        Me.btnVisa.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnVisa.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.btnVisa, "btnVisa")
        Me.btnVisa.Name = "btnVisa"
        Me.btnVisa.UseVisualStyleBackColor = True
        '
        'frameTackKurva
        '
        Me.frameTackKurva.BackColor = System.Drawing.SystemColors.Control
        Me.frameTackKurva.Controls.Add(Me.chkSkjuvTackKurva)
        Me.frameTackKurva.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.frameTackKurva, "frameTackKurva")
        Me.frameTackKurva.Name = "frameTackKurva"
        Me.frameTackKurva.TabStop = False
        '
        'chkSkjuvTackKurva
        '
        Me.chkSkjuvTackKurva.BackColor = System.Drawing.SystemColors.Control
        Me.chkSkjuvTackKurva.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkSkjuvTackKurva, "chkSkjuvTackKurva")
        Me.chkSkjuvTackKurva.Name = "chkSkjuvTackKurva"
        Me.chkSkjuvTackKurva.UseVisualStyleBackColor = True
        '
        'frameBehovsKurvor
        '
        Me.frameBehovsKurvor.BackColor = System.Drawing.SystemColors.Control
        Me.frameBehovsKurvor.Controls.Add(Me.chkSkjuvKurvaMax)
        Me.frameBehovsKurvor.Controls.Add(Me.chkSkjuvKurvaLinjer)
        Me.frameBehovsKurvor.Controls.Add(Me.chkSkjuvKurvaMedel)
        Me.frameBehovsKurvor.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.frameBehovsKurvor, "frameBehovsKurvor")
        Me.frameBehovsKurvor.Name = "frameBehovsKurvor"
        Me.frameBehovsKurvor.TabStop = False
        '
        'chkSkjuvKurvaMax
        '
        Me.chkSkjuvKurvaMax.BackColor = System.Drawing.SystemColors.Control
        Me.chkSkjuvKurvaMax.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkSkjuvKurvaMax, "chkSkjuvKurvaMax")
        Me.chkSkjuvKurvaMax.Name = "chkSkjuvKurvaMax"
        Me.chkSkjuvKurvaMax.UseVisualStyleBackColor = True
        '
        'chkSkjuvKurvaLinjer
        '
        Me.chkSkjuvKurvaLinjer.BackColor = System.Drawing.SystemColors.Control
        Me.chkSkjuvKurvaLinjer.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkSkjuvKurvaLinjer, "chkSkjuvKurvaLinjer")
        Me.chkSkjuvKurvaLinjer.Name = "chkSkjuvKurvaLinjer"
        Me.chkSkjuvKurvaLinjer.UseVisualStyleBackColor = True
        '
        'chkSkjuvKurvaMedel
        '
        Me.chkSkjuvKurvaMedel.BackColor = System.Drawing.SystemColors.Control
        Me.chkSkjuvKurvaMedel.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkSkjuvKurvaMedel, "chkSkjuvKurvaMedel")
        Me.chkSkjuvKurvaMedel.Name = "chkSkjuvKurvaMedel"
        Me.chkSkjuvKurvaMedel.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.listVisaLinjer)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        'listVisaLinjer
        '
        Me.listVisaLinjer.BackColor = System.Drawing.SystemColors.Window
        Me.listVisaLinjer.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.listVisaLinjer, "listVisaLinjer")
        Me.listVisaLinjer.Name = "listVisaLinjer"
        Me.listVisaLinjer.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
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
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Frame7)
        Me.Frame3.Controls.Add(Me.Frame8)
        Me.Frame3.Controls.Add(Me.Frame9)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.Controls.Add(Me.Label2)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame3, "Frame3")
        Me.Frame3.Name = "Frame3"
        Me.Frame3.TabStop = False
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.lblAref)
        Me.Frame7.Controls.Add(Me.lblBref)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame7, "Frame7")
        Me.Frame7.Name = "Frame7"
        Me.Frame7.TabStop = False
        '
        'lblAref
        '
        Me.lblAref.BackColor = System.Drawing.SystemColors.Control
        Me.lblAref.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblAref.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblAref, "lblAref")
        Me.lblAref.Name = "lblAref"
        '
        'lblBref
        '
        Me.lblBref.BackColor = System.Drawing.SystemColors.Control
        Me.lblBref.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblBref.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.lblBref, "lblBref")
        Me.lblBref.Name = "lblBref"
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.edtAnew)
        Me.Frame8.Controls.Add(Me.edtBnew)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame8, "Frame8")
        Me.Frame8.Name = "Frame8"
        Me.Frame8.TabStop = False
        '
        'edtAnew
        '
        Me.edtAnew.BackColor = System.Drawing.SystemColors.Window
        Me.edtAnew.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtAnew, "edtAnew")
        Me.edtAnew.Name = "edtAnew"
        '
        'edtBnew
        '
        Me.edtBnew.BackColor = System.Drawing.SystemColors.Window
        Me.edtBnew.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtBnew, "edtBnew")
        Me.edtBnew.Name = "edtBnew"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.chkVisaA)
        Me.Frame9.Controls.Add(Me.chkVisaB)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame9, "Frame9")
        Me.Frame9.Name = "Frame9"
        Me.Frame9.TabStop = False
        '
        'chkVisaA
        '
        Me.chkVisaA.BackColor = System.Drawing.SystemColors.Control
        Me.chkVisaA.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkVisaA, "chkVisaA")
        Me.chkVisaA.Name = "chkVisaA"
        Me.chkVisaA.UseVisualStyleBackColor = True
        '
        'chkVisaB
        '
        Me.chkVisaB.BackColor = System.Drawing.SystemColors.Control
        Me.chkVisaB.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkVisaB, "chkVisaB")
        Me.chkVisaB.Name = "chkVisaB"
        Me.chkVisaB.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dlgInstAsvKlassning
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnVisa)
        Me.Controls.Add(Me.frameTackKurva)
        Me.Controls.Add(Me.frameBehovsKurvor)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Frame3)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgInstAsvKlassning"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.frameTackKurva.ResumeLayout(False)
        Me.frameBehovsKurvor.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnVisa As System.Windows.Forms.Button
    Friend WithEvents frameTackKurva As System.Windows.Forms.GroupBox
    Friend WithEvents chkSkjuvTackKurva As System.Windows.Forms.CheckBox
    Friend WithEvents frameBehovsKurvor As System.Windows.Forms.GroupBox
    Friend WithEvents chkSkjuvKurvaMax As System.Windows.Forms.CheckBox
    Friend WithEvents chkSkjuvKurvaLinjer As System.Windows.Forms.CheckBox
    Friend WithEvents chkSkjuvKurvaMedel As System.Windows.Forms.CheckBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents listVisaLinjer As System.Windows.Forms.ListBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents lblAref As System.Windows.Forms.Label
    Friend WithEvents lblBref As System.Windows.Forms.Label
    Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
    Friend WithEvents edtAnew As System.Windows.Forms.TextBox
    Friend WithEvents edtBnew As System.Windows.Forms.TextBox
    Friend WithEvents Frame9 As System.Windows.Forms.GroupBox
    Friend WithEvents chkVisaA As System.Windows.Forms.CheckBox
    Friend WithEvents chkVisaB As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
