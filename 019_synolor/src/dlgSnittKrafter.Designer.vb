<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSnittKrafter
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents edtep As System.Windows.Forms.TextBox
    Friend WithEvents edtEs As System.Windows.Forms.TextBox
    Friend WithEvents edtecs As System.Windows.Forms.TextBox
    Friend WithEvents edtFIeff As System.Windows.Forms.TextBox
    Friend WithEvents edtZetaUk As System.Windows.Forms.TextBox
    Friend WithEvents edtBeta As System.Windows.Forms.TextBox
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents edten As System.Windows.Forms.TextBox
    Friend WithEvents edtNsdBruks As System.Windows.Forms.TextBox
    Friend WithEvents edtMsdBruks As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSnittKrafter))
        Me.edtep = New System.Windows.Forms.TextBox()
        Me.edtEs = New System.Windows.Forms.TextBox()
        Me.edtecs = New System.Windows.Forms.TextBox()
        Me.edtFIeff = New System.Windows.Forms.TextBox()
        Me.edtZetaUk = New System.Windows.Forms.TextBox()
        Me.edtBeta = New System.Windows.Forms.TextBox()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.edten = New System.Windows.Forms.TextBox()
        Me.edtNsdBruks = New System.Windows.Forms.TextBox()
        Me.edtMsdBruks = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'edtep
        '
        Me.edtep.BackColor = System.Drawing.SystemColors.Window
        Me.edtep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtep.Location = New System.Drawing.Point(192, 220)
        Me.edtep.Name = "edtep"
        Me.edtep.Size = New System.Drawing.Size(37, 20)
        Me.edtep.TabIndex = 9
        Me.edtep.Text = "Text6"
        Me.edtep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtEs
        '
        Me.edtEs.BackColor = System.Drawing.SystemColors.Window
        Me.edtEs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtEs.Location = New System.Drawing.Point(192, 194)
        Me.edtEs.Name = "edtEs"
        Me.edtEs.Size = New System.Drawing.Size(37, 20)
        Me.edtEs.TabIndex = 8
        Me.edtEs.Text = "Text5"
        Me.edtEs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtecs
        '
        Me.edtecs.BackColor = System.Drawing.SystemColors.Window
        Me.edtecs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtecs.Location = New System.Drawing.Point(192, 168)
        Me.edtecs.Name = "edtecs"
        Me.edtecs.Size = New System.Drawing.Size(37, 20)
        Me.edtecs.TabIndex = 7
        Me.edtecs.Text = "Text4"
        Me.edtecs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtFIeff
        '
        Me.edtFIeff.BackColor = System.Drawing.SystemColors.Window
        Me.edtFIeff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtFIeff.Location = New System.Drawing.Point(192, 142)
        Me.edtFIeff.Name = "edtFIeff"
        Me.edtFIeff.Size = New System.Drawing.Size(37, 20)
        Me.edtFIeff.TabIndex = 6
        Me.edtFIeff.Text = "Text3"
        Me.edtFIeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtZetaUk
        '
        Me.edtZetaUk.BackColor = System.Drawing.SystemColors.Window
        Me.edtZetaUk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZetaUk.Location = New System.Drawing.Point(192, 116)
        Me.edtZetaUk.Name = "edtZetaUk"
        Me.edtZetaUk.Size = New System.Drawing.Size(37, 20)
        Me.edtZetaUk.TabIndex = 5
        Me.edtZetaUk.Text = "Text2"
        Me.edtZetaUk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtBeta
        '
        Me.edtBeta.BackColor = System.Drawing.SystemColors.Window
        Me.edtBeta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBeta.Location = New System.Drawing.Point(192, 90)
        Me.edtBeta.Name = "edtBeta"
        Me.edtBeta.Size = New System.Drawing.Size(37, 20)
        Me.edtBeta.TabIndex = 4
        Me.edtBeta.Text = "Text1"
        Me.edtBeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(121, 251)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 10
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'edten
        '
        Me.edten.BackColor = System.Drawing.SystemColors.Window
        Me.edten.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edten.Location = New System.Drawing.Point(192, 64)
        Me.edten.Name = "edtNexc"
        Me.edten.Size = New System.Drawing.Size(66, 20)
        Me.edten.TabIndex = 3
        Me.edten.Text = "Text1"
        Me.edten.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtNsdBruks
        '
        Me.edtNsdBruks.BackColor = System.Drawing.SystemColors.Window
        Me.edtNsdBruks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtNsdBruks.Location = New System.Drawing.Point(193, 38)
        Me.edtNsdBruks.Name = "edtNsdBruks"
        Me.edtNsdBruks.Size = New System.Drawing.Size(66, 20)
        Me.edtNsdBruks.TabIndex = 2
        Me.edtNsdBruks.Text = "Text1"
        Me.edtNsdBruks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtMsdBruks
        '
        Me.edtMsdBruks.BackColor = System.Drawing.SystemColors.Window
        Me.edtMsdBruks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtMsdBruks.Location = New System.Drawing.Point(192, 12)
        Me.edtMsdBruks.Name = "edtMsdBruks"
        Me.edtMsdBruks.Size = New System.Drawing.Size(66, 20)
        Me.edtMsdBruks.TabIndex = 1
        Me.edtMsdBruks.Text = "Text1"
        Me.edtMsdBruks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(211, 251)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Nästa >"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(235, 197)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(29, 13)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "GPa"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(235, 223)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(42, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "promille"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(235, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(42, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "promille"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(12, 223)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(161, 13)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "Töjning i förespänd armering, ep."
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(12, 197)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(146, 13)
        Me.Label12.TabIndex = 15
        Me.Label12.Text = "Elasticitetsmodul armering, Es"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(12, 171)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(148, 13)
        Me.Label11.TabIndex = 14
        Me.Label11.Text = "Betongens slutkrympning, ecs"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(12, 145)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Effektivt kryptal, FIeff"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 119)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(136, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "Spricksäkerhetsfaktor, zeta"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 93)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 13)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "kt"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(264, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "mm"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(264, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(21, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "kN"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(264, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "kNm"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(138, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Normalkraftens excentricitet"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Normalkraft"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Moment "
        '
        'dlgSnittKrafter
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(307, 287)
        Me.Controls.Add(Me.edtep)
        Me.Controls.Add(Me.edtEs)
        Me.Controls.Add(Me.edtecs)
        Me.Controls.Add(Me.edtFIeff)
        Me.Controls.Add(Me.edtZetaUk)
        Me.Controls.Add(Me.edtBeta)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.edten)
        Me.Controls.Add(Me.edtNsdBruks)
        Me.Controls.Add(Me.edtMsdBruks)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSnittKrafter"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Snittkrafter & Parametrar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
