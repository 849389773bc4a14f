<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBjalklag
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
        Me.lblDelning = New System.Windows.Forms.Label()
        Me.edtDelning = New System.Windows.Forms.TextBox()
        Me.lblEgentyngd = New System.Windows.Forms.Label()
        Me.edtEgentyngd = New System.Windows.Forms.TextBox()
        Me.lblBeamweight = New System.Windows.Forms.Label()
        Me.edtBeamweight = New System.Windows.Forms.TextBox()
        Me.lblNyttig = New System.Windows.Forms.Label()
        Me.edtNyttig = New System.Windows.Forms.TextBox()
        Me.lblNyttigBunden = New System.Windows.Forms.Label()
        Me.edtNyttigBunden = New System.Windows.Forms.TextBox()
        Me.lblInstallation = New System.Windows.Forms.Label()
        Me.edtInstallation = New System.Windows.Forms.TextBox()
        Me.lblInstPunktLast = New System.Windows.Forms.Label()
        Me.edtInstPunktLast = New System.Windows.Forms.TextBox()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDelning
        '
        Me.lblDelning.AutoSize = True
        Me.lblDelning.Location = New System.Drawing.Point(15, 15)
        Me.lblDelning.Name = "lblDelning"
        Me.lblDelning.TabIndex = 0
        Me.lblDelning.Text = "Avstånd mellan balkarna, c/c [m]"
        '
        'edtDelning
        '
        Me.edtDelning.Location = New System.Drawing.Point(230, 12)
        Me.edtDelning.Name = "edtDelning"
        Me.edtDelning.Size = New System.Drawing.Size(70, 20)
        Me.edtDelning.TabIndex = 1
        Me.edtDelning.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEgentyngd
        '
        Me.lblEgentyngd.AutoSize = True
        Me.lblEgentyngd.Location = New System.Drawing.Point(15, 43)
        Me.lblEgentyngd.Name = "lblEgentyngd"
        Me.lblEgentyngd.TabIndex = 2
        Me.lblEgentyngd.Text = "Egentyngd bjälklag [kN/m²]"
        '
        'edtEgentyngd
        '
        Me.edtEgentyngd.Location = New System.Drawing.Point(230, 40)
        Me.edtEgentyngd.Name = "edtEgentyngd"
        Me.edtEgentyngd.Size = New System.Drawing.Size(70, 20)
        Me.edtEgentyngd.TabIndex = 3
        Me.edtEgentyngd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBeamweight
        '
        Me.lblBeamweight.AutoSize = True
        Me.lblBeamweight.Location = New System.Drawing.Point(15, 127)
        Me.lblBeamweight.Name = "lblBeamweight"
        Me.lblBeamweight.TabIndex = 8
        Me.lblBeamweight.Text = "Egenvikt balk [kN/m]"
        '
        'edtBeamweight
        '
        Me.edtBeamweight.Location = New System.Drawing.Point(230, 124)
        Me.edtBeamweight.Name = "edtBeamweight"
        Me.edtBeamweight.Size = New System.Drawing.Size(70, 20)
        Me.edtBeamweight.TabIndex = 9
        Me.edtBeamweight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNyttig
        '
        Me.lblNyttig.AutoSize = True
        Me.lblNyttig.Location = New System.Drawing.Point(15, 71)
        Me.lblNyttig.Name = "lblNyttig"
        Me.lblNyttig.TabIndex = 4
        Me.lblNyttig.Text = "Nyttig last [kN/m²]"
        '
        'edtNyttig
        '
        Me.edtNyttig.Location = New System.Drawing.Point(230, 68)
        Me.edtNyttig.Name = "edtNyttig"
        Me.edtNyttig.Size = New System.Drawing.Size(70, 20)
        Me.edtNyttig.TabIndex = 5
        Me.edtNyttig.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblNyttigBunden
        '
        Me.lblNyttigBunden.AutoSize = True
        Me.lblNyttigBunden.Location = New System.Drawing.Point(15, 99)
        Me.lblNyttigBunden.Name = "lblNyttigBunden"
        Me.lblNyttigBunden.TabIndex = 6
        Me.lblNyttigBunden.Text = "Nyttig last, bunden [kN/m²]"
        '
        'edtNyttigBunden
        '
        Me.edtNyttigBunden.Location = New System.Drawing.Point(230, 96)
        Me.edtNyttigBunden.Name = "edtNyttigBunden"
        Me.edtNyttigBunden.Size = New System.Drawing.Size(70, 20)
        Me.edtNyttigBunden.TabIndex = 7
        Me.edtNyttigBunden.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInstallation
        '
        Me.lblInstallation.AutoSize = True
        Me.lblInstallation.Location = New System.Drawing.Point(15, 99)
        Me.lblInstallation.Name = "lblInstallation"
        Me.lblInstallation.TabIndex = 10
        Me.lblInstallation.Text = "Installationer i tak [kN/m²]"
        '
        'edtInstallation
        '
        Me.edtInstallation.Location = New System.Drawing.Point(230, 96)
        Me.edtInstallation.Name = "edtInstallation"
        Me.edtInstallation.Size = New System.Drawing.Size(70, 20)
        Me.edtInstallation.TabIndex = 11
        Me.edtInstallation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInstPunktLast
        '
        Me.lblInstPunktLast.AutoSize = True
        Me.lblInstPunktLast.Location = New System.Drawing.Point(15, 127)
        Me.lblInstPunktLast.Name = "lblInstPunktLast"
        Me.lblInstPunktLast.TabIndex = 12
        Me.lblInstPunktLast.Text = "Installationer, punktlast [kN]"
        '
        'edtInstPunktLast
        '
        Me.edtInstPunktLast.Location = New System.Drawing.Point(230, 124)
        Me.edtInstPunktLast.Name = "edtInstPunktLast"
        Me.edtInstPunktLast.Size = New System.Drawing.Size(70, 20)
        Me.edtInstPunktLast.TabIndex = 13
        Me.edtInstPunktLast.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(100, 160)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(100, 25)
        Me.btnBacka.TabIndex = 14
        Me.btnBacka.Text = "< Föregående"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(212, 160)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(100, 25)
        Me.OKButton.TabIndex = 15
        Me.OKButton.Text = "OK"
        '
        'dlgBjalklag
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(324, 197)
        Me.Controls.Add(Me.lblDelning)
        Me.Controls.Add(Me.edtDelning)
        Me.Controls.Add(Me.lblEgentyngd)
        Me.Controls.Add(Me.edtEgentyngd)
        Me.Controls.Add(Me.lblBeamweight)
        Me.Controls.Add(Me.edtBeamweight)
        Me.Controls.Add(Me.lblNyttig)
        Me.Controls.Add(Me.edtNyttig)
        Me.Controls.Add(Me.lblNyttigBunden)
        Me.Controls.Add(Me.edtNyttigBunden)
        Me.Controls.Add(Me.lblInstallation)
        Me.Controls.Add(Me.edtInstallation)
        Me.Controls.Add(Me.lblInstPunktLast)
        Me.Controls.Add(Me.edtInstPunktLast)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgBjalklag"
        Me.ShowInTaskbar = False
        Me.Text = "Bjälklag"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblDelning As System.Windows.Forms.Label
    Friend WithEvents edtDelning As System.Windows.Forms.TextBox
    Friend WithEvents lblEgentyngd As System.Windows.Forms.Label
    Friend WithEvents edtEgentyngd As System.Windows.Forms.TextBox
    Friend WithEvents lblBeamweight As System.Windows.Forms.Label
    Friend WithEvents edtBeamweight As System.Windows.Forms.TextBox
    Friend WithEvents lblNyttig As System.Windows.Forms.Label
    Friend WithEvents edtNyttig As System.Windows.Forms.TextBox
    Friend WithEvents lblNyttigBunden As System.Windows.Forms.Label
    Friend WithEvents edtNyttigBunden As System.Windows.Forms.TextBox
    Friend WithEvents lblInstallation As System.Windows.Forms.Label
    Friend WithEvents edtInstallation As System.Windows.Forms.TextBox
    Friend WithEvents lblInstPunktLast As System.Windows.Forms.Label
    Friend WithEvents edtInstPunktLast As System.Windows.Forms.TextBox
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
