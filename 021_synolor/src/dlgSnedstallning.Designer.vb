<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSnedstallning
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
    Friend WithEvents lblPelarLangd As System.Windows.Forms.Label
    Friend WithEvents edtPelarLangd As System.Windows.Forms.TextBox
    Friend WithEvents lblAntalPelare As System.Windows.Forms.Label
    Friend WithEvents edtAntalPelare As System.Windows.Forms.TextBox
    Friend WithEvents lblteta_x As System.Windows.Forms.Label
    Friend WithEvents edtteta_x As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPelarLangd = New System.Windows.Forms.Label()
        Me.edtPelarLangd = New System.Windows.Forms.TextBox()
        Me.lblAntalPelare = New System.Windows.Forms.Label()
        Me.edtAntalPelare = New System.Windows.Forms.TextBox()
        Me.lblteta_x = New System.Windows.Forms.Label()
        Me.edtteta_x = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPelarLangd
        '
        Me.lblPelarLangd.Location = New System.Drawing.Point(12, 15)
        Me.lblPelarLangd.Name = "lblPelarLangd"
        Me.lblPelarLangd.Size = New System.Drawing.Size(140, 17)
        Me.lblPelarLangd.Text = "Pelarlängd l [m]"
        '
        'edtPelarLangd
        '
        Me.edtPelarLangd.Location = New System.Drawing.Point(160, 12)
        Me.edtPelarLangd.Name = "edtPelarLangd"
        Me.edtPelarLangd.Size = New System.Drawing.Size(70, 20)
        Me.edtPelarLangd.TabIndex = 0
        Me.edtPelarLangd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblAntalPelare
        '
        Me.lblAntalPelare.Location = New System.Drawing.Point(12, 41)
        Me.lblAntalPelare.Name = "lblAntalPelare"
        Me.lblAntalPelare.Size = New System.Drawing.Size(140, 17)
        Me.lblAntalPelare.Text = "Antal pelare m"
        '
        'edtAntalPelare
        '
        Me.edtAntalPelare.Location = New System.Drawing.Point(160, 38)
        Me.edtAntalPelare.Name = "edtAntalPelare"
        Me.edtAntalPelare.Size = New System.Drawing.Size(70, 20)
        Me.edtAntalPelare.TabIndex = 1
        Me.edtAntalPelare.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblteta_x
        '
        Me.lblteta_x.Location = New System.Drawing.Point(12, 67)
        Me.lblteta_x.Name = "lblteta_x"
        Me.lblteta_x.Size = New System.Drawing.Size(140, 17)
        Me.lblteta_x.Text = "teta_x"
        '
        'edtteta_x
        '
        Me.edtteta_x.Location = New System.Drawing.Point(160, 64)
        Me.edtteta_x.Name = "edtteta_x"
        Me.edtteta_x.ReadOnly = True
        Me.edtteta_x.Size = New System.Drawing.Size(70, 20)
        Me.edtteta_x.TabStop = False
        Me.edtteta_x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(146, 98)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        '
        'dlgSnedstallning
        '
        Me.AcceptButton = Me.OKButton
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(244, 134)
        Me.Controls.Add(Me.lblPelarLangd)
        Me.Controls.Add(Me.edtPelarLangd)
        Me.Controls.Add(Me.lblAntalPelare)
        Me.Controls.Add(Me.edtAntalPelare)
        Me.Controls.Add(Me.lblteta_x)
        Me.Controls.Add(Me.edtteta_x)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSnedstallning"
        Me.ShowInTaskbar = False
        Me.Text = "Snedställning"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
