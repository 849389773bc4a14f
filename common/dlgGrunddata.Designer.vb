<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGrunddata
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
        Me.frameBalktyp = New System.Windows.Forms.GroupBox()
        Me.rbTakbalk = New System.Windows.Forms.RadioButton()
        Me.rbBjalklag = New System.Windows.Forms.RadioButton()
        Me.rbBro = New System.Windows.Forms.RadioButton()
        Me.rbTravers = New System.Windows.Forms.RadioButton()
        Me.rbSnoficka = New System.Windows.Forms.RadioButton()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.frameBalktyp.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameBalktyp
        '
        Me.frameBalktyp.Controls.Add(Me.rbTakbalk)
        Me.frameBalktyp.Controls.Add(Me.rbBjalklag)
        Me.frameBalktyp.Controls.Add(Me.rbBro)
        Me.frameBalktyp.Controls.Add(Me.rbTravers)
        Me.frameBalktyp.Controls.Add(Me.rbSnoficka)
        Me.frameBalktyp.Location = New System.Drawing.Point(12, 12)
        Me.frameBalktyp.Name = "frameBalktyp"
        Me.frameBalktyp.Size = New System.Drawing.Size(260, 80)
        Me.frameBalktyp.TabIndex = 0
        Me.frameBalktyp.TabStop = False
        Me.frameBalktyp.Text = "Balken bär"
        '
        'rbTakbalk
        '
        Me.rbTakbalk.AutoSize = True
        Me.rbTakbalk.Location = New System.Drawing.Point(15, 22)
        Me.rbTakbalk.Name = "rbTakbalk"
        Me.rbTakbalk.TabIndex = 0
        Me.rbTakbalk.Text = "Tak (takbalk)"
        '
        'rbBjalklag
        '
        Me.rbBjalklag.AutoSize = True
        Me.rbBjalklag.Location = New System.Drawing.Point(15, 48)
        Me.rbBjalklag.Name = "rbBjalklag"
        Me.rbBjalklag.TabIndex = 1
        Me.rbBjalklag.Text = "Bjälklag"
        '
        'rbBro
        '
        Me.rbBro.AutoSize = True
        Me.rbBro.Location = New System.Drawing.Point(15, 74)
        Me.rbBro.Name = "rbBro"
        Me.rbBro.TabIndex = 2
        Me.rbBro.Text = "Bro"
        '
        'rbTravers
        '
        Me.rbTravers.AutoSize = True
        Me.rbTravers.Location = New System.Drawing.Point(15, 100)
        Me.rbTravers.Name = "rbTravers"
        Me.rbTravers.TabIndex = 3
        Me.rbTravers.Text = "Travers (traversbalk)"
        '
        'rbSnoficka
        '
        Me.rbSnoficka.AutoSize = True
        Me.rbSnoficka.Location = New System.Drawing.Point(15, 126)
        Me.rbSnoficka.Name = "rbSnoficka"
        Me.rbSnoficka.TabIndex = 4
        Me.rbSnoficka.Text = "Tak med snöficka"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(172, 104)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(100, 25)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(62, 104)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(100, 25)
        Me.btnBacka.TabIndex = 2
        Me.btnBacka.Text = "< Föregående"
        '
        'dlgGrunddata
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(284, 141)
        Me.Controls.Add(Me.frameBalktyp)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnBacka)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGrunddata"
        Me.ShowInTaskbar = False
        Me.Text = "Grunddata"
        Me.frameBalktyp.ResumeLayout(False)
        Me.frameBalktyp.PerformLayout()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents frameBalktyp As System.Windows.Forms.GroupBox
    Friend WithEvents rbTakbalk As System.Windows.Forms.RadioButton
    Friend WithEvents rbBjalklag As System.Windows.Forms.RadioButton
    Friend WithEvents rbBro As System.Windows.Forms.RadioButton
    Friend WithEvents rbTravers As System.Windows.Forms.RadioButton
    Friend WithEvents rbSnoficka As System.Windows.Forms.RadioButton
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
End Class
