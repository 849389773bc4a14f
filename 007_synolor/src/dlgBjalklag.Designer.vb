<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBjalklag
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

    Friend WithEvents lblDelning As System.Windows.Forms.Label
    Friend WithEvents edtDelning As System.Windows.Forms.TextBox
    Friend WithEvents lblEgentyngd As System.Windows.Forms.Label
    Friend WithEvents edtEgentyngd As System.Windows.Forms.TextBox
    Friend WithEvents lblQ As System.Windows.Forms.Label
    Friend WithEvents edtQ As System.Windows.Forms.TextBox
    Friend WithEvents lblInstallation As System.Windows.Forms.Label
    Friend WithEvents edtInstallation As System.Windows.Forms.TextBox
    Friend WithEvents lblInstPunktLast As System.Windows.Forms.Label
    Friend WithEvents edtInstPunktLast As System.Windows.Forms.TextBox
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDelning = New System.Windows.Forms.Label()
        Me.edtDelning = New System.Windows.Forms.TextBox()
        Me.lblEgentyngd = New System.Windows.Forms.Label()
        Me.edtEgentyngd = New System.Windows.Forms.TextBox()
        Me.lblQ = New System.Windows.Forms.Label()
        Me.edtQ = New System.Windows.Forms.TextBox()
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
        Me.lblDelning.Location = New System.Drawing.Point(12, 15)
        Me.lblDelning.Name = "lblDelning"
        Me.lblDelning.Size = New System.Drawing.Size(180, 13)
        Me.lblDelning.TabIndex = 0
        Me.lblDelning.Text = "Ramavstånd [m]"
        Me.lblDelning.AutoSize = True
        '
        'edtDelning
        '
        Me.edtDelning.Location = New System.Drawing.Point(200, 12)
        Me.edtDelning.Name = "edtDelning"
        Me.edtDelning.Size = New System.Drawing.Size(70, 20)
        Me.edtDelning.TabIndex = 1
        Me.edtDelning.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEgentyngd
        '
        Me.lblEgentyngd.Location = New System.Drawing.Point(12, 41)
        Me.lblEgentyngd.Name = "lblEgentyngd"
        Me.lblEgentyngd.Size = New System.Drawing.Size(180, 13)
        Me.lblEgentyngd.TabIndex = 2
        Me.lblEgentyngd.Text = "Egentyngd [kN/m²]"
        Me.lblEgentyngd.AutoSize = True
        '
        'edtEgentyngd
        '
        Me.edtEgentyngd.Location = New System.Drawing.Point(200, 38)
        Me.edtEgentyngd.Name = "edtEgentyngd"
        Me.edtEgentyngd.Size = New System.Drawing.Size(70, 20)
        Me.edtEgentyngd.TabIndex = 3
        Me.edtEgentyngd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblQ
        '
        Me.lblQ.Location = New System.Drawing.Point(12, 67)
        Me.lblQ.Name = "lblQ"
        Me.lblQ.Size = New System.Drawing.Size(180, 13)
        Me.lblQ.TabIndex = 4
        Me.lblQ.Text = "Nyttig last [kN/m²]"
        Me.lblQ.AutoSize = True
        '
        'edtQ
        '
        Me.edtQ.Location = New System.Drawing.Point(200, 64)
        Me.edtQ.Name = "edtQ"
        Me.edtQ.Size = New System.Drawing.Size(70, 20)
        Me.edtQ.TabIndex = 5
        Me.edtQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInstallation
        '
        Me.lblInstallation.Location = New System.Drawing.Point(12, 93)
        Me.lblInstallation.Name = "lblInstallation"
        Me.lblInstallation.Size = New System.Drawing.Size(180, 13)
        Me.lblInstallation.TabIndex = 6
        Me.lblInstallation.Text = "Installationer i tak [kN/m²]"
        Me.lblInstallation.AutoSize = True
        '
        'edtInstallation
        '
        Me.edtInstallation.Location = New System.Drawing.Point(200, 90)
        Me.edtInstallation.Name = "edtInstallation"
        Me.edtInstallation.Size = New System.Drawing.Size(70, 20)
        Me.edtInstallation.TabIndex = 7
        Me.edtInstallation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblInstPunktLast
        '
        Me.lblInstPunktLast.Location = New System.Drawing.Point(12, 119)
        Me.lblInstPunktLast.Name = "lblInstPunktLast"
        Me.lblInstPunktLast.Size = New System.Drawing.Size(180, 13)
        Me.lblInstPunktLast.TabIndex = 8
        Me.lblInstPunktLast.Text = "Installationer, punktlast [kN]"
        Me.lblInstPunktLast.AutoSize = True
        '
        'edtInstPunktLast
        '
        Me.edtInstPunktLast.Location = New System.Drawing.Point(200, 116)
        Me.edtInstPunktLast.Name = "edtInstPunktLast"
        Me.edtInstPunktLast.Size = New System.Drawing.Size(70, 20)
        Me.edtInstPunktLast.TabIndex = 9
        Me.edtInstPunktLast.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(100, 152)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(85, 24)
        Me.btnBacka.TabIndex = 10
        Me.btnBacka.Text = "< Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(190, 152)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 24)
        Me.OKButton.TabIndex = 11
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgBjalklag
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(287, 188)
        Me.Controls.Add(Me.lblDelning)
        Me.Controls.Add(Me.edtDelning)
        Me.Controls.Add(Me.lblEgentyngd)
        Me.Controls.Add(Me.edtEgentyngd)
        Me.Controls.Add(Me.lblQ)
        Me.Controls.Add(Me.edtQ)
        Me.Controls.Add(Me.lblInstallation)
        Me.Controls.Add(Me.edtInstallation)
        Me.Controls.Add(Me.lblInstPunktLast)
        Me.Controls.Add(Me.edtInstPunktLast)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "dlgBjalklag"
        Me.Text = "Bjälklag"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
