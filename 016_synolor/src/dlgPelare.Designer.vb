<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgPelare
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            cyraDex.frm.MeSetSize(Me)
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.edtPelarLangd = New System.Windows.Forms.TextBox()
        Me.lblEnhetPelarLangd = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edtKryptal = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbEuler = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbKrokningsfordelning = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.edtNEdSLS = New System.Windows.Forms.TextBox()
        Me.lblEnhetNEdSLS = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.edtMEdSLS = New System.Windows.Forms.TextBox()
        Me.lblEnhetMEdSLS = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.edtAntalPelare = New System.Windows.Forms.TextBox()
        Me.lblEnhetAntalPelare = New System.Windows.Forms.Label()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Pelarlängd"
        Me.Label1.TabIndex = 0
        '
        'edtPelarLangd
        '
        Me.edtPelarLangd.Location = New System.Drawing.Point(120, 15)
        Me.edtPelarLangd.Name = "edtPelarLangd"
        Me.edtPelarLangd.Size = New System.Drawing.Size(90, 21)
        Me.edtPelarLangd.TabIndex = 1
        '
        'lblEnhetPelarLangd
        '
        Me.lblEnhetPelarLangd.AutoSize = True
        Me.lblEnhetPelarLangd.Location = New System.Drawing.Point(216, 18)
        Me.lblEnhetPelarLangd.Name = "lblEnhetPelarLangd"
        Me.lblEnhetPelarLangd.Text = "m"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 46)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Kryptal"
        Me.Label2.TabIndex = 2
        '
        'edtKryptal
        '
        Me.edtKryptal.Location = New System.Drawing.Point(120, 43)
        Me.edtKryptal.Name = "edtKryptal"
        Me.edtKryptal.Size = New System.Drawing.Size(90, 21)
        Me.edtKryptal.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Eulerfall"
        Me.Label3.TabIndex = 4
        '
        'cmbEuler
        '
        Me.cmbEuler.Location = New System.Drawing.Point(120, 71)
        Me.cmbEuler.Name = "cmbEuler"
        Me.cmbEuler.Size = New System.Drawing.Size(120, 21)
        Me.cmbEuler.TabIndex = 5
        Me.cmbEuler.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Momentfördelning"
        Me.Label4.TabIndex = 6
        '
        'cmbKrokningsfordelning
        '
        Me.cmbKrokningsfordelning.Location = New System.Drawing.Point(120, 99)
        Me.cmbKrokningsfordelning.Name = "cmbKrokningsfordelning"
        Me.cmbKrokningsfordelning.Size = New System.Drawing.Size(120, 21)
        Me.cmbKrokningsfordelning.TabIndex = 7
        Me.cmbKrokningsfordelning.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "NEd SLS"
        Me.Label5.TabIndex = 8
        '
        'edtNEdSLS
        '
        Me.edtNEdSLS.Location = New System.Drawing.Point(120, 127)
        Me.edtNEdSLS.Name = "edtNEdSLS"
        Me.edtNEdSLS.Size = New System.Drawing.Size(90, 21)
        Me.edtNEdSLS.TabIndex = 9
        '
        'lblEnhetNEdSLS
        '
        Me.lblEnhetNEdSLS.AutoSize = True
        Me.lblEnhetNEdSLS.Location = New System.Drawing.Point(216, 130)
        Me.lblEnhetNEdSLS.Name = "lblEnhetNEdSLS"
        Me.lblEnhetNEdSLS.Text = "kN"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 158)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "MEd SLS"
        Me.Label6.TabIndex = 10
        '
        'edtMEdSLS
        '
        Me.edtMEdSLS.Location = New System.Drawing.Point(120, 155)
        Me.edtMEdSLS.Name = "edtMEdSLS"
        Me.edtMEdSLS.Size = New System.Drawing.Size(90, 21)
        Me.edtMEdSLS.TabIndex = 11
        '
        'lblEnhetMEdSLS
        '
        Me.lblEnhetMEdSLS.AutoSize = True
        Me.lblEnhetMEdSLS.Location = New System.Drawing.Point(216, 158)
        Me.lblEnhetMEdSLS.Name = "lblEnhetMEdSLS"
        Me.lblEnhetMEdSLS.Text = "kNm"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 186)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Antal pelare"
        Me.Label7.TabIndex = 12
        '
        'edtAntalPelare
        '
        Me.edtAntalPelare.Location = New System.Drawing.Point(120, 183)
        Me.edtAntalPelare.Name = "edtAntalPelare"
        Me.edtAntalPelare.Size = New System.Drawing.Size(90, 21)
        Me.edtAntalPelare.TabIndex = 13
        '
        'lblEnhetAntalPelare
        '
        Me.lblEnhetAntalPelare.AutoSize = True
        Me.lblEnhetAntalPelare.Location = New System.Drawing.Point(216, 186)
        Me.lblEnhetAntalPelare.Name = "lblEnhetAntalPelare"
        Me.lblEnhetAntalPelare.Text = "st"
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(12, 221)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(100, 26)
        Me.btnBacka.TabIndex = 14
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(150, 221)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(100, 26)
        Me.OKButton.TabIndex = 15
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgPelare
        '
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(262, 259)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.edtPelarLangd)
        Me.Controls.Add(Me.lblEnhetPelarLangd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.edtKryptal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbEuler)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbKrokningsfordelning)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.edtNEdSLS)
        Me.Controls.Add(Me.lblEnhetNEdSLS)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.edtMEdSLS)
        Me.Controls.Add(Me.lblEnhetMEdSLS)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.edtAntalPelare)
        Me.Controls.Add(Me.lblEnhetAntalPelare)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgPelare"
        Me.ShowInTaskbar = False
        Me.Text = "Pelare"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edtPelarLangd As System.Windows.Forms.TextBox
    Friend WithEvents lblEnhetPelarLangd As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edtKryptal As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbEuler As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbKrokningsfordelning As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents edtNEdSLS As System.Windows.Forms.TextBox
    Friend WithEvents lblEnhetNEdSLS As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents edtMEdSLS As System.Windows.Forms.TextBox
    Friend WithEvents lblEnhetMEdSLS As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edtAntalPelare As System.Windows.Forms.TextBox
    Friend WithEvents lblEnhetAntalPelare As System.Windows.Forms.Label
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
