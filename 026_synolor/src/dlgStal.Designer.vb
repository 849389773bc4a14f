<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgStal
    Inherits System.Windows.Forms.Form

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
        Me.lblKvalitet = New System.Windows.Forms.Label()
        Me.cmbKvalitet = New System.Windows.Forms.ComboBox()
        Me.lblTyp = New System.Windows.Forms.Label()
        Me.cmbTyp = New System.Windows.Forms.ComboBox()
        Me.lblProfil = New System.Windows.Forms.Label()
        Me.lstProfil = New System.Windows.Forms.ListBox()
        Me.chkRot90 = New System.Windows.Forms.CheckBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblKvalitet
        '
        Me.lblKvalitet.AutoSize = True
        Me.lblKvalitet.Location = New System.Drawing.Point(12, 15)
        Me.lblKvalitet.Name = "lblKvalitet"
        Me.lblKvalitet.TabIndex = 0
        Me.lblKvalitet.Text = "Stålkvalitet"
        '
        'cmbKvalitet
        '
        Me.cmbKvalitet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbKvalitet.Location = New System.Drawing.Point(100, 12)
        Me.cmbKvalitet.Name = "cmbKvalitet"
        Me.cmbKvalitet.Size = New System.Drawing.Size(160, 21)
        Me.cmbKvalitet.TabIndex = 1
        '
        'lblTyp
        '
        Me.lblTyp.AutoSize = True
        Me.lblTyp.Location = New System.Drawing.Point(12, 45)
        Me.lblTyp.Name = "lblTyp"
        Me.lblTyp.TabIndex = 2
        Me.lblTyp.Text = "Profiltyp"
        '
        'cmbTyp
        '
        Me.cmbTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTyp.Location = New System.Drawing.Point(100, 42)
        Me.cmbTyp.Name = "cmbTyp"
        Me.cmbTyp.Size = New System.Drawing.Size(160, 21)
        Me.cmbTyp.TabIndex = 3
        '
        'lblProfil
        '
        Me.lblProfil.AutoSize = True
        Me.lblProfil.Location = New System.Drawing.Point(12, 75)
        Me.lblProfil.Name = "lblProfil"
        Me.lblProfil.TabIndex = 4
        Me.lblProfil.Text = "Profil"
        '
        'lstProfil
        '
        Me.lstProfil.Location = New System.Drawing.Point(100, 72)
        Me.lstProfil.Name = "lstProfil"
        Me.lstProfil.Size = New System.Drawing.Size(160, 160)
        Me.lstProfil.TabIndex = 5
        '
        'chkRot90
        '
        Me.chkRot90.AutoSize = True
        Me.chkRot90.Location = New System.Drawing.Point(100, 242)
        Me.chkRot90.Name = "chkRot90"
        Me.chkRot90.TabIndex = 6
        Me.chkRot90.Text = "Vriden 90°"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(175, 275)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 25)
        Me.OKButton.TabIndex = 7
        Me.OKButton.Text = "OK"
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(12, 275)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(100, 25)
        Me.btnBacka.TabIndex = 8
        Me.btnBacka.Text = "< Föregående"
        '
        'dlgStal
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(274, 312)
        Me.Controls.Add(Me.lblKvalitet)
        Me.Controls.Add(Me.cmbKvalitet)
        Me.Controls.Add(Me.lblTyp)
        Me.Controls.Add(Me.cmbTyp)
        Me.Controls.Add(Me.lblProfil)
        Me.Controls.Add(Me.lstProfil)
        Me.Controls.Add(Me.chkRot90)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnBacka)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgStal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Material"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblKvalitet As System.Windows.Forms.Label
    Friend WithEvents cmbKvalitet As System.Windows.Forms.ComboBox
    Friend WithEvents lblTyp As System.Windows.Forms.Label
    Friend WithEvents cmbTyp As System.Windows.Forms.ComboBox
    Friend WithEvents lblProfil As System.Windows.Forms.Label
    Friend WithEvents lstProfil As System.Windows.Forms.ListBox
    Friend WithEvents chkRot90 As System.Windows.Forms.CheckBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
End Class
