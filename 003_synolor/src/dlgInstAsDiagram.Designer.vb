<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgInstAsDiagram
    Inherits System.Windows.Forms.Form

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
        Me.frameKurvor = New System.Windows.Forms.GroupBox()
        Me.chkULS_As_Requirement = New System.Windows.Forms.CheckBox()
        Me.chkULS_AsCalc_Curves = New System.Windows.Forms.CheckBox()
        Me.chkSLS_AsCalc_Curves = New System.Windows.Forms.CheckBox()
        Me.chkULS_As_ActingCurves = New System.Windows.Forms.CheckBox()
        Me.chkAs_Resisting_Curve = New System.Windows.Forms.CheckBox()
        Me.chkShowAso = New System.Windows.Forms.CheckBox()
        Me.frameOmhyllning = New System.Windows.Forms.GroupBox()
        Me.rbtnMax = New System.Windows.Forms.RadioButton()
        Me.rbtnMedel = New System.Windows.Forms.RadioButton()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.frameKurvor.SuspendLayout()
        Me.frameOmhyllning.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameKurvor
        '
        Me.frameKurvor.Controls.Add(Me.chkULS_As_Requirement)
        Me.frameKurvor.Controls.Add(Me.chkULS_AsCalc_Curves)
        Me.frameKurvor.Controls.Add(Me.chkSLS_AsCalc_Curves)
        Me.frameKurvor.Controls.Add(Me.chkULS_As_ActingCurves)
        Me.frameKurvor.Controls.Add(Me.chkAs_Resisting_Curve)
        Me.frameKurvor.Controls.Add(Me.chkShowAso)
        Me.frameKurvor.Location = New System.Drawing.Point(12, 12)
        Me.frameKurvor.Name = "frameKurvor"
        Me.frameKurvor.Size = New System.Drawing.Size(220, 165)
        Me.frameKurvor.TabStop = False
        Me.frameKurvor.Text = "Kurvor"
        '
        'chkULS_As_Requirement
        '
        Me.chkULS_As_Requirement.AutoSize = True
        Me.chkULS_As_Requirement.Location = New System.Drawing.Point(10, 22)
        Me.chkULS_As_Requirement.Name = "chkULS_As_Requirement"
        Me.chkULS_As_Requirement.TabIndex = 0
        Me.chkULS_As_Requirement.Text = "Armeringsbehov i rapporten"
        '
        'chkULS_AsCalc_Curves
        '
        Me.chkULS_AsCalc_Curves.AutoSize = True
        Me.chkULS_AsCalc_Curves.Location = New System.Drawing.Point(10, 45)
        Me.chkULS_AsCalc_Curves.Name = "chkULS_AsCalc_Curves"
        Me.chkULS_AsCalc_Curves.TabIndex = 1
        Me.chkULS_AsCalc_Curves.Text = "Brottgräns per linje"
        '
        'chkSLS_AsCalc_Curves
        '
        Me.chkSLS_AsCalc_Curves.AutoSize = True
        Me.chkSLS_AsCalc_Curves.Location = New System.Drawing.Point(10, 68)
        Me.chkSLS_AsCalc_Curves.Name = "chkSLS_AsCalc_Curves"
        Me.chkSLS_AsCalc_Curves.TabIndex = 2
        Me.chkSLS_AsCalc_Curves.Text = "Bruksgräns per linje"
        '
        'chkULS_As_ActingCurves
        '
        Me.chkULS_As_ActingCurves.AutoSize = True
        Me.chkULS_As_ActingCurves.Location = New System.Drawing.Point(10, 91)
        Me.chkULS_As_ActingCurves.Name = "chkULS_As_ActingCurves"
        Me.chkULS_As_ActingCurves.TabIndex = 3
        Me.chkULS_As_ActingCurves.Text = "Verkande dragkraft"
        '
        'chkAs_Resisting_Curve
        '
        Me.chkAs_Resisting_Curve.AutoSize = True
        Me.chkAs_Resisting_Curve.Location = New System.Drawing.Point(10, 114)
        Me.chkAs_Resisting_Curve.Name = "chkAs_Resisting_Curve"
        Me.chkAs_Resisting_Curve.TabIndex = 4
        Me.chkAs_Resisting_Curve.Text = "Upptagbar dragkraft"
        '
        'chkShowAso
        '
        Me.chkShowAso.AutoSize = True
        Me.chkShowAso.Location = New System.Drawing.Point(10, 137)
        Me.chkShowAso.Name = "chkShowAso"
        Me.chkShowAso.TabIndex = 5
        Me.chkShowAso.Text = "Inlagd armering"
        '
        'frameOmhyllning
        '
        Me.frameOmhyllning.Controls.Add(Me.rbtnMax)
        Me.frameOmhyllning.Controls.Add(Me.rbtnMedel)
        Me.frameOmhyllning.Location = New System.Drawing.Point(242, 12)
        Me.frameOmhyllning.Name = "frameOmhyllning"
        Me.frameOmhyllning.Size = New System.Drawing.Size(110, 70)
        Me.frameOmhyllning.TabStop = False
        Me.frameOmhyllning.Text = "Linjer"
        '
        'rbtnMax
        '
        Me.rbtnMax.AutoSize = True
        Me.rbtnMax.Location = New System.Drawing.Point(10, 20)
        Me.rbtnMax.Name = "rbtnMax"
        Me.rbtnMax.TabIndex = 6
        Me.rbtnMax.Text = "Max"
        '
        'rbtnMedel
        '
        Me.rbtnMedel.AutoSize = True
        Me.rbtnMedel.Location = New System.Drawing.Point(10, 43)
        Me.rbtnMedel.Name = "rbtnMedel"
        Me.rbtnMedel.TabIndex = 7
        Me.rbtnMedel.Text = "Medel"
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(267, 152)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 25)
        Me.OKButton.TabIndex = 8
        Me.OKButton.Text = "Stäng"
        '
        'dlgInstAsDiagram
        '
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(364, 189)
        Me.Controls.Add(Me.frameKurvor)
        Me.Controls.Add(Me.frameOmhyllning)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgInstAsDiagram"
        Me.ShowInTaskbar = False
        Me.Text = "Inställningar armeringsbehov"
        Me.frameKurvor.ResumeLayout(False)
        Me.frameKurvor.PerformLayout()
        Me.frameOmhyllning.ResumeLayout(False)
        Me.frameOmhyllning.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents frameKurvor As System.Windows.Forms.GroupBox
    Friend WithEvents chkULS_As_Requirement As System.Windows.Forms.CheckBox
    Friend WithEvents chkULS_AsCalc_Curves As System.Windows.Forms.CheckBox
    Friend WithEvents chkSLS_AsCalc_Curves As System.Windows.Forms.CheckBox
    Friend WithEvents chkULS_As_ActingCurves As System.Windows.Forms.CheckBox
    Friend WithEvents chkAs_Resisting_Curve As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowAso As System.Windows.Forms.CheckBox
    Friend WithEvents frameOmhyllning As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnMax As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnMedel As System.Windows.Forms.RadioButton
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
