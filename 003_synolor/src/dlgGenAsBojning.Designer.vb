<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGenAsBojning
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
        Me.frameModul = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.edtModulOk = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edtModulUk = New System.Windows.Forms.TextBox()
        Me.btnForeslaa = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnAvbryt = New System.Windows.Forms.Button()
        Me.frameModul.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameModul
        '
        Me.frameModul.Controls.Add(Me.Label1)
        Me.frameModul.Controls.Add(Me.edtModulOk)
        Me.frameModul.Controls.Add(Me.Label2)
        Me.frameModul.Controls.Add(Me.edtModulUk)
        Me.frameModul.Controls.Add(Me.btnForeslaa)
        Me.frameModul.Location = New System.Drawing.Point(12, 12)
        Me.frameModul.Name = "frameModul"
        Me.frameModul.Size = New System.Drawing.Size(260, 110)
        Me.frameModul.TabStop = False
        Me.frameModul.Text = "Armeringsmodul [mm²]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Överkant"
        '
        'edtModulOk
        '
        Me.edtModulOk.Location = New System.Drawing.Point(100, 22)
        Me.edtModulOk.Name = "edtModulOk"
        Me.edtModulOk.Size = New System.Drawing.Size(70, 20)
        Me.edtModulOk.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Underkant"
        '
        'edtModulUk
        '
        Me.edtModulUk.Location = New System.Drawing.Point(100, 48)
        Me.edtModulUk.Name = "edtModulUk"
        Me.edtModulUk.Size = New System.Drawing.Size(70, 20)
        Me.edtModulUk.TabIndex = 1
        '
        'btnForeslaa
        '
        Me.btnForeslaa.Location = New System.Drawing.Point(100, 76)
        Me.btnForeslaa.Name = "btnForeslaa"
        Me.btnForeslaa.Size = New System.Drawing.Size(85, 25)
        Me.btnForeslaa.TabIndex = 2
        Me.btnForeslaa.Text = "Föreslå"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(96, 132)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 25)
        Me.OKButton.TabIndex = 3
        Me.OKButton.Text = "Generera"
        '
        'btnAvbryt
        '
        Me.btnAvbryt.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAvbryt.Location = New System.Drawing.Point(187, 132)
        Me.btnAvbryt.Name = "btnAvbryt"
        Me.btnAvbryt.Size = New System.Drawing.Size(85, 25)
        Me.btnAvbryt.TabIndex = 4
        Me.btnAvbryt.Text = "Avbryt"
        '
        'dlgGenAsBojning
        '
        Me.AcceptButton = Me.OKButton
        Me.CancelButton = Me.btnAvbryt
        Me.ClientSize = New System.Drawing.Size(284, 169)
        Me.Controls.Add(Me.frameModul)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnAvbryt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGenAsBojning"
        Me.ShowInTaskbar = False
        Me.Text = "Generera böjarmering"
        Me.frameModul.ResumeLayout(False)
        Me.frameModul.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents frameModul As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edtModulOk As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edtModulUk As System.Windows.Forms.TextBox
    Friend WithEvents btnForeslaa As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents btnAvbryt As System.Windows.Forms.Button
End Class
