<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBrytpunkt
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
        Me.lblKnut = New System.Windows.Forms.Label()
        Me.lblUpplag = New System.Windows.Forms.Label()
        Me.cmbUpplag = New System.Windows.Forms.ComboBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblKnut
        '
        Me.lblKnut.AutoSize = True
        Me.lblKnut.Location = New System.Drawing.Point(12, 12)
        Me.lblKnut.Name = "lblKnut"
        Me.lblKnut.TabIndex = 0
        Me.lblKnut.Text = "Knut"
        '
        'lblUpplag
        '
        Me.lblUpplag.AutoSize = True
        Me.lblUpplag.Location = New System.Drawing.Point(12, 42)
        Me.lblUpplag.Name = "lblUpplag"
        Me.lblUpplag.TabIndex = 1
        Me.lblUpplag.Text = "Upplag"
        '
        'cmbUpplag
        '
        Me.cmbUpplag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbUpplag.Location = New System.Drawing.Point(80, 39)
        Me.cmbUpplag.Name = "cmbUpplag"
        Me.cmbUpplag.Size = New System.Drawing.Size(150, 21)
        Me.cmbUpplag.TabIndex = 2
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(55, 76)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 25)
        Me.OKButton.TabIndex = 3
        Me.OKButton.Text = "OK"
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Location = New System.Drawing.Point(145, 76)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(85, 25)
        Me.CancelBtn.TabIndex = 4
        Me.CancelBtn.Text = "Avbryt"
        '
        'dlgBrytpunkt
        '
        Me.AcceptButton = Me.OKButton
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(244, 113)
        Me.Controls.Add(Me.lblKnut)
        Me.Controls.Add(Me.lblUpplag)
        Me.Controls.Add(Me.cmbUpplag)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.CancelBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgBrytpunkt"
        Me.ShowInTaskbar = False
        Me.Text = "Upplag"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblKnut As System.Windows.Forms.Label
    Friend WithEvents lblUpplag As System.Windows.Forms.Label
    Friend WithEvents cmbUpplag As System.Windows.Forms.ComboBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
End Class
