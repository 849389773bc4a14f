<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgParam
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgParam))
        Me.edtZetaOk = New System.Windows.Forms.TextBox()
        Me.edtZetaUk = New System.Windows.Forms.TextBox()
        Me.edtwkmaxuk = New System.Windows.Forms.TextBox()
        Me.edtwkmaxok = New System.Windows.Forms.TextBox()
        Me.edtEs = New System.Windows.Forms.TextBox()
        Me.edtecs = New System.Windows.Forms.TextBox()
        Me.edtFIeff = New System.Windows.Forms.TextBox()
        Me.edtBeta = New System.Windows.Forms.TextBox()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'edtZetaOk
        '
        Me.edtZetaOk.BackColor = System.Drawing.SystemColors.Window
        Me.edtZetaOk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZetaOk.Location = New System.Drawing.Point(178, 168)
        Me.edtZetaOk.Name = "edtZetaOk"
        Me.edtZetaOk.Size = New System.Drawing.Size(37, 20)
        Me.edtZetaOk.TabIndex = 7
        Me.edtZetaOk.Text = "Text2"
        Me.edtZetaOk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtZetaUk
        '
        Me.edtZetaUk.BackColor = System.Drawing.SystemColors.Window
        Me.edtZetaUk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZetaUk.Location = New System.Drawing.Point(178, 194)
        Me.edtZetaUk.Name = "edtZetaUk"
        Me.edtZetaUk.Size = New System.Drawing.Size(37, 20)
        Me.edtZetaUk.TabIndex = 8
        Me.edtZetaUk.Text = "Text1"
        Me.edtZetaUk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtwkmaxuk
        '
        Me.edtwkmaxuk.BackColor = System.Drawing.SystemColors.Window
        Me.edtwkmaxuk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtwkmaxuk.Location = New System.Drawing.Point(178, 142)
        Me.edtwkmaxuk.Name = "edtwkmaxuk"
        Me.edtwkmaxuk.Size = New System.Drawing.Size(37, 20)
        Me.edtwkmaxuk.TabIndex = 6
        Me.edtwkmaxuk.Text = "Text1"
        Me.edtwkmaxuk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtwkmaxok
        '
        Me.edtwkmaxok.BackColor = System.Drawing.SystemColors.Window
        Me.edtwkmaxok.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtwkmaxok.Location = New System.Drawing.Point(178, 116)
        Me.edtwkmaxok.Name = "edtwkmaxok"
        Me.edtwkmaxok.Size = New System.Drawing.Size(37, 20)
        Me.edtwkmaxok.TabIndex = 5
        Me.edtwkmaxok.Text = "Text1"
        Me.edtwkmaxok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtEs
        '
        Me.edtEs.BackColor = System.Drawing.SystemColors.Window
        Me.edtEs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtEs.Location = New System.Drawing.Point(178, 90)
        Me.edtEs.Name = "edtEs"
        Me.edtEs.Size = New System.Drawing.Size(37, 20)
        Me.edtEs.TabIndex = 4
        Me.edtEs.Text = "Text5"
        Me.edtEs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtecs
        '
        Me.edtecs.BackColor = System.Drawing.SystemColors.Window
        Me.edtecs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtecs.Location = New System.Drawing.Point(178, 64)
        Me.edtecs.Name = "edtecs"
        Me.edtecs.Size = New System.Drawing.Size(37, 20)
        Me.edtecs.TabIndex = 3
        Me.edtecs.Text = "Text4"
        Me.edtecs.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtFIeff
        '
        Me.edtFIeff.BackColor = System.Drawing.SystemColors.Window
        Me.edtFIeff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtFIeff.Location = New System.Drawing.Point(178, 38)
        Me.edtFIeff.Name = "edtFIeff"
        Me.edtFIeff.Size = New System.Drawing.Size(37, 20)
        Me.edtFIeff.TabIndex = 2
        Me.edtFIeff.Text = "Text3"
        Me.edtFIeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtBeta
        '
        Me.edtBeta.BackColor = System.Drawing.SystemColors.Window
        Me.edtBeta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBeta.Location = New System.Drawing.Point(178, 12)
        Me.edtBeta.Name = "edtBeta"
        Me.edtBeta.Size = New System.Drawing.Size(37, 20)
        Me.edtBeta.TabIndex = 1
        Me.edtBeta.Text = "Text1"
        Me.edtBeta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(81, 222)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(90, 25)
        Me.btnBacka.TabIndex = 9
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(177, 222)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Nästa >"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(12, 171)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(154, 13)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Spricksäkerhetsfaktor, ök  zeta"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(12, 197)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(154, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Spricksäkerhetsfaktor, uk  zeta"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 13)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Max sprickbredd, uk"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(221, 145)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "mm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(221, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(23, 13)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "mm"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Max sprickbredd, ök"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(221, 93)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(28, 13)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "GPa"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(221, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "‰"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(12, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(146, 13)
        Me.Label12.TabIndex = 13
        Me.Label12.Text = "Elasticitetsmodul armering, Es"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(12, 67)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(148, 13)
        Me.Label11.TabIndex = 12
        Me.Label11.Text = "Betongens slutkrympning, ecs"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(12, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 13)
        Me.Label10.TabIndex = 11
        Me.Label10.Text = "Effektivt kryptal, FIeff"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(12, 15)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 13)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "kt"
        '
        'dlgParam
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(273, 258)
        Me.Controls.Add(Me.edtZetaOk)
        Me.Controls.Add(Me.edtZetaUk)
        Me.Controls.Add(Me.edtwkmaxuk)
        Me.Controls.Add(Me.edtwkmaxok)
        Me.Controls.Add(Me.edtEs)
        Me.Controls.Add(Me.edtecs)
        Me.Controls.Add(Me.edtFIeff)
        Me.Controls.Add(Me.edtBeta)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgParam"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Parametrar"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents edtZetaOk As System.Windows.Forms.TextBox
    Friend WithEvents edtZetaUk As System.Windows.Forms.TextBox
    Friend WithEvents edtwkmaxuk As System.Windows.Forms.TextBox
    Friend WithEvents edtwkmaxok As System.Windows.Forms.TextBox
    Friend WithEvents edtEs As System.Windows.Forms.TextBox
    Friend WithEvents edtecs As System.Windows.Forms.TextBox
    Friend WithEvents edtFIeff As System.Windows.Forms.TextBox
    Friend WithEvents edtBeta As System.Windows.Forms.TextBox
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
End Class
