<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgUtskriftsVal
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
        Me.lblULS = New System.Windows.Forms.Label()
        Me.cmbULS = New System.Windows.Forms.ComboBox()
        Me.lblSLS = New System.Windows.Forms.Label()
        Me.cmbSLS = New System.Windows.Forms.ComboBox()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblULS
        '
        Me.lblULS.AutoSize = True
        Me.lblULS.Location = New System.Drawing.Point(12, 15)
        Me.lblULS.Name = "lblULS"
        Me.lblULS.TabIndex = 0
        Me.lblULS.Text = "Moment- och tvärkraftsdiagram"
        '
        'cmbULS
        '
        Me.cmbULS.Location = New System.Drawing.Point(12, 33)
        Me.cmbULS.Name = "cmbULS"
        Me.cmbULS.Size = New System.Drawing.Size(396, 21)
        Me.cmbULS.TabIndex = 1
        Me.cmbULS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblSLS
        '
        Me.lblSLS.AutoSize = True
        Me.lblSLS.Location = New System.Drawing.Point(12, 63)
        Me.lblSLS.Name = "lblSLS"
        Me.lblSLS.TabIndex = 2
        Me.lblSLS.Text = "Nedböjningsdiagram"
        '
        'cmbSLS
        '
        Me.cmbSLS.Location = New System.Drawing.Point(12, 81)
        Me.cmbSLS.Name = "cmbSLS"
        Me.cmbSLS.Size = New System.Drawing.Size(396, 21)
        Me.cmbSLS.TabIndex = 3
        Me.cmbSLS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'CancelBtn
        '
        Me.CancelBtn.Location = New System.Drawing.Point(218, 115)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(90, 25)
        Me.CancelBtn.TabIndex = 4
        Me.CancelBtn.Text = "Avbryt"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(318, 115)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(90, 25)
        Me.OKButton.TabIndex = 5
        Me.OKButton.Text = "OK"
        '
        'dlgUtskriftsVal
        '
        Me.AcceptButton = Me.OKButton
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(420, 150)
        Me.Controls.Add(Me.lblULS)
        Me.Controls.Add(Me.cmbULS)
        Me.Controls.Add(Me.lblSLS)
        Me.Controls.Add(Me.cmbSLS)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgUtskriftsVal"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Utskriftsalternativ"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblULS As System.Windows.Forms.Label
    Friend WithEvents cmbULS As System.Windows.Forms.ComboBox
    Friend WithEvents lblSLS As System.Windows.Forms.Label
    Friend WithEvents cmbSLS As System.Windows.Forms.ComboBox
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
