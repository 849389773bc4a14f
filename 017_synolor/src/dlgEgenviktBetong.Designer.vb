<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgEgenviktBetong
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

    Friend WithEvents lblTjocklek As System.Windows.Forms.Label
    Friend WithEvents edtTjocklek As System.Windows.Forms.TextBox
    Friend WithEvents lblTunghet As System.Windows.Forms.Label
    Friend WithEvents edtTunghet As System.Windows.Forms.TextBox
    Friend WithEvents lblEgentyngd As System.Windows.Forms.Label
    Friend WithEvents lblEgentyngdVarde As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents btnAvbryt As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTjocklek = New System.Windows.Forms.Label()
        Me.edtTjocklek = New System.Windows.Forms.TextBox()
        Me.lblTunghet = New System.Windows.Forms.Label()
        Me.edtTunghet = New System.Windows.Forms.TextBox()
        Me.lblEgentyngd = New System.Windows.Forms.Label()
        Me.lblEgentyngdVarde = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnAvbryt = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTjocklek
        '
        Me.lblTjocklek.AutoSize = True
        Me.lblTjocklek.Location = New System.Drawing.Point(12, 15)
        Me.lblTjocklek.Name = "lblTjocklek"
        Me.lblTjocklek.TabIndex = 0
        Me.lblTjocklek.Text = "Plattjocklek [mm]"
        '
        'edtTjocklek
        '
        Me.edtTjocklek.Location = New System.Drawing.Point(200, 12)
        Me.edtTjocklek.Name = "edtTjocklek"
        Me.edtTjocklek.Size = New System.Drawing.Size(70, 20)
        Me.edtTjocklek.TabIndex = 1
        Me.edtTjocklek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTunghet
        '
        Me.lblTunghet.AutoSize = True
        Me.lblTunghet.Location = New System.Drawing.Point(12, 41)
        Me.lblTunghet.Name = "lblTunghet"
        Me.lblTunghet.TabIndex = 2
        Me.lblTunghet.Text = "Tunghet armerad betong [kN/m³]"
        '
        'edtTunghet
        '
        Me.edtTunghet.Location = New System.Drawing.Point(200, 38)
        Me.edtTunghet.Name = "edtTunghet"
        Me.edtTunghet.Size = New System.Drawing.Size(70, 20)
        Me.edtTunghet.TabIndex = 3
        Me.edtTunghet.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEgentyngd
        '
        Me.lblEgentyngd.AutoSize = True
        Me.lblEgentyngd.Location = New System.Drawing.Point(12, 67)
        Me.lblEgentyngd.Name = "lblEgentyngd"
        Me.lblEgentyngd.TabIndex = 4
        Me.lblEgentyngd.Text = "Egentyngd [kN/m²]"
        '
        'lblEgentyngdVarde
        '
        Me.lblEgentyngdVarde.Location = New System.Drawing.Point(200, 64)
        Me.lblEgentyngdVarde.Name = "lblEgentyngdVarde"
        Me.lblEgentyngdVarde.Size = New System.Drawing.Size(70, 20)
        Me.lblEgentyngdVarde.TabIndex = 5
        Me.lblEgentyngdVarde.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(114, 96)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 6
        Me.OKButton.Text = "OK"
        '
        'btnAvbryt
        '
        Me.btnAvbryt.CausesValidation = False
        Me.btnAvbryt.Location = New System.Drawing.Point(195, 96)
        Me.btnAvbryt.Name = "btnAvbryt"
        Me.btnAvbryt.Size = New System.Drawing.Size(75, 23)
        Me.btnAvbryt.TabIndex = 7
        Me.btnAvbryt.Text = "Avbryt"
        '
        'dlgEgenviktBetong
        '
        Me.AcceptButton = Me.OKButton
        Me.CancelButton = Me.btnAvbryt
        Me.ClientSize = New System.Drawing.Size(284, 131)
        Me.Controls.Add(Me.lblTjocklek)
        Me.Controls.Add(Me.edtTjocklek)
        Me.Controls.Add(Me.lblTunghet)
        Me.Controls.Add(Me.edtTunghet)
        Me.Controls.Add(Me.lblEgentyngd)
        Me.Controls.Add(Me.lblEgentyngdVarde)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnAvbryt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgEgenviktBetong"
        Me.ShowInTaskbar = False
        Me.Text = "Egentyngd betong"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
