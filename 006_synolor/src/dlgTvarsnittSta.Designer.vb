<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTvarsnittSta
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
    Friend WithEvents edtEmodul As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents cmbTvrTyp As System.Windows.Forms.ComboBox
    Friend WithEvents edth As System.Windows.Forms.TextBox
    Friend WithEvents edtbw As System.Windows.Forms.TextBox
    Friend WithEvents edtbfok As System.Windows.Forms.TextBox
    Friend WithEvents edttfok As System.Windows.Forms.TextBox
    Friend WithEvents edtbfuk As System.Windows.Forms.TextBox
    Friend WithEvents edttfuk As System.Windows.Forms.TextBox
    Friend WithEvents edttsok As System.Windows.Forms.TextBox
    Friend WithEvents edttsuk As System.Windows.Forms.TextBox
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblh As System.Windows.Forms.Label
    Friend WithEvents lblbw As System.Windows.Forms.Label
    Friend WithEvents lblfb As System.Windows.Forms.Label
    Friend WithEvents lblft As System.Windows.Forms.Label
    Friend WithEvents lblts As System.Windows.Forms.Label
    Friend WithEvents Enhet_1 As System.Windows.Forms.Label
    Friend WithEvents Enhet_0 As System.Windows.Forms.Label
    Friend WithEvents lblTvrTyp As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgTvarsnittSta))
        Me.edtEmodul = New System.Windows.Forms.TextBox
        Me.OKButton = New System.Windows.Forms.Button
        Me.cmbTvrTyp = New System.Windows.Forms.ComboBox
        Me.edth = New System.Windows.Forms.TextBox
        Me.edtbw = New System.Windows.Forms.TextBox
        Me.edtbfok = New System.Windows.Forms.TextBox
        Me.edttfok = New System.Windows.Forms.TextBox
        Me.edtbfuk = New System.Windows.Forms.TextBox
        Me.edttfuk = New System.Windows.Forms.TextBox
        Me.edttsok = New System.Windows.Forms.TextBox
        Me.edttsuk = New System.Windows.Forms.TextBox
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.btnBacka = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblh = New System.Windows.Forms.Label
        Me.lblbw = New System.Windows.Forms.Label
        Me.lblfb = New System.Windows.Forms.Label
        Me.lblft = New System.Windows.Forms.Label
        Me.lblts = New System.Windows.Forms.Label
        Me.Enhet_1 = New System.Windows.Forms.Label
        Me.Enhet_0 = New System.Windows.Forms.Label
        Me.lblTvrTyp = New System.Windows.Forms.Label
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'edtEmodul
        '
        Me.edtEmodul.BackColor = System.Drawing.SystemColors.Window
        Me.edtEmodul.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtEmodul.Location = New System.Drawing.Point(81, 12)
        Me.edtEmodul.Name = "edtEmodul"
        Me.edtEmodul.Size = New System.Drawing.Size(50, 20)
        Me.edtEmodul.TabIndex = 1
        Me.edtEmodul.Text = "Text1"
        Me.edtEmodul.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(339, 216)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Nästa >"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'cmbTvrTyp
        '
        Me.cmbTvrTyp.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTvrTyp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTvrTyp.Location = New System.Drawing.Point(81, 38)
        Me.cmbTvrTyp.Name = "cmbTvrTyp"
        Me.cmbTvrTyp.Size = New System.Drawing.Size(130, 21)
        Me.cmbTvrTyp.TabIndex = 2
        Me.cmbTvrTyp.Text = "Combo1"
        '
        'edth
        '
        Me.edth.BackColor = System.Drawing.SystemColors.Window
        Me.edth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edth.Location = New System.Drawing.Point(81, 74)
        Me.edth.Name = "edth"
        Me.edth.Size = New System.Drawing.Size(54, 20)
        Me.edth.TabIndex = 3
        Me.edth.Text = "Text1"
        Me.edth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtbw
        '
        Me.edtbw.BackColor = System.Drawing.SystemColors.Window
        Me.edtbw.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtbw.Location = New System.Drawing.Point(81, 100)
        Me.edtbw.Name = "edtbw"
        Me.edtbw.Size = New System.Drawing.Size(54, 20)
        Me.edtbw.TabIndex = 4
        Me.edtbw.Text = "Text1"
        Me.edtbw.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtbfok
        '
        Me.edtbfok.BackColor = System.Drawing.SystemColors.Window
        Me.edtbfok.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtbfok.Location = New System.Drawing.Point(81, 155)
        Me.edtbfok.Name = "edtbfok"
        Me.edtbfok.Size = New System.Drawing.Size(54, 20)
        Me.edtbfok.TabIndex = 5
        Me.edtbfok.Text = "Text1"
        Me.edtbfok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edttfok
        '
        Me.edttfok.BackColor = System.Drawing.SystemColors.Window
        Me.edttfok.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edttfok.Location = New System.Drawing.Point(81, 181)
        Me.edttfok.Name = "edttfok"
        Me.edttfok.Size = New System.Drawing.Size(54, 20)
        Me.edttfok.TabIndex = 7
        Me.edttfok.Text = "Text1"
        Me.edttfok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtbfuk
        '
        Me.edtbfuk.BackColor = System.Drawing.SystemColors.Window
        Me.edtbfuk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtbfuk.Location = New System.Drawing.Point(146, 155)
        Me.edtbfuk.Name = "edtbfuk"
        Me.edtbfuk.Size = New System.Drawing.Size(54, 20)
        Me.edtbfuk.TabIndex = 6
        Me.edtbfuk.Text = "Text1"
        Me.edtbfuk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edttfuk
        '
        Me.edttfuk.BackColor = System.Drawing.SystemColors.Window
        Me.edttfuk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edttfuk.Location = New System.Drawing.Point(146, 181)
        Me.edttfuk.Name = "edttfuk"
        Me.edttfuk.Size = New System.Drawing.Size(54, 20)
        Me.edttfuk.TabIndex = 8
        Me.edttfuk.Text = "Text1"
        Me.edttfuk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edttsok
        '
        Me.edttsok.BackColor = System.Drawing.SystemColors.Window
        Me.edttsok.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edttsok.Location = New System.Drawing.Point(81, 207)
        Me.edttsok.Name = "edttsok"
        Me.edttsok.Size = New System.Drawing.Size(54, 20)
        Me.edttsok.TabIndex = 9
        Me.edttsok.Text = "Text1"
        Me.edttsok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edttsuk
        '
        Me.edttsuk.BackColor = System.Drawing.SystemColors.Window
        Me.edttsuk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edttsuk.Location = New System.Drawing.Point(146, 207)
        Me.edttsuk.Name = "edttsuk"
        Me.edttsuk.Size = New System.Drawing.Size(54, 20)
        Me.edttsuk.TabIndex = 10
        Me.edttsuk.Text = "Text1"
        Me.edttsuk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Location = New System.Drawing.Point(218, 8)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(203, 195)
        Me.Picture1.TabIndex = 12
        Me.Picture1.TabStop = False
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(249, 216)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 11
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(137, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "GPa"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "E-modul"
        '
        'lblh
        '
        Me.lblh.AutoSize = True
        Me.lblh.BackColor = System.Drawing.SystemColors.Control
        Me.lblh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblh.Location = New System.Drawing.Point(12, 77)
        Me.lblh.Name = "lblh"
        Me.lblh.Size = New System.Drawing.Size(48, 13)
        Me.lblh.TabIndex = 20
        Me.lblh.Text = "Balkhöjd"
        '
        'lblbw
        '
        Me.lblbw.AutoSize = True
        Me.lblbw.BackColor = System.Drawing.SystemColors.Control
        Me.lblbw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblbw.Location = New System.Drawing.Point(12, 103)
        Me.lblbw.Name = "lblbw"
        Me.lblbw.Size = New System.Drawing.Size(48, 13)
        Me.lblbw.TabIndex = 19
        Me.lblbw.Text = "Livbredd"
        '
        'lblfb
        '
        Me.lblfb.AutoSize = True
        Me.lblfb.BackColor = System.Drawing.SystemColors.Control
        Me.lblfb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblfb.Location = New System.Drawing.Point(12, 158)
        Me.lblfb.Name = "lblfb"
        Me.lblfb.Size = New System.Drawing.Size(59, 13)
        Me.lblfb.TabIndex = 18
        Me.lblfb.Text = "Flänsbredd"
        '
        'lblft
        '
        Me.lblft.AutoSize = True
        Me.lblft.BackColor = System.Drawing.SystemColors.Control
        Me.lblft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblft.Location = New System.Drawing.Point(12, 184)
        Me.lblft.Name = "lblft"
        Me.lblft.Size = New System.Drawing.Size(72, 13)
        Me.lblft.TabIndex = 17
        Me.lblft.Text = "Flänstjocklek "
        '
        'lblts
        '
        Me.lblts.AutoSize = True
        Me.lblts.BackColor = System.Drawing.SystemColors.Control
        Me.lblts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblts.Location = New System.Drawing.Point(12, 210)
        Me.lblts.Name = "lblts"
        Me.lblts.Size = New System.Drawing.Size(55, 13)
        Me.lblts.TabIndex = 16
        Me.lblts.Text = "Snedmått "
        '
        'Enhet_1
        '
        Me.Enhet_1.AutoSize = True
        Me.Enhet_1.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_1.Location = New System.Drawing.Point(101, 139)
        Me.Enhet_1.Name = "Enhet_1"
        Me.Enhet_1.Size = New System.Drawing.Size(19, 13)
        Me.Enhet_1.TabIndex = 15
        Me.Enhet_1.Text = "ök"
        '
        'Enhet_0
        '
        Me.Enhet_0.AutoSize = True
        Me.Enhet_0.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_0.Location = New System.Drawing.Point(167, 139)
        Me.Enhet_0.Name = "Enhet_0"
        Me.Enhet_0.Size = New System.Drawing.Size(19, 13)
        Me.Enhet_0.TabIndex = 14
        Me.Enhet_0.Text = "uk"
        '
        'lblTvrTyp
        '
        Me.lblTvrTyp.AutoSize = True
        Me.lblTvrTyp.BackColor = System.Drawing.SystemColors.Control
        Me.lblTvrTyp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTvrTyp.Location = New System.Drawing.Point(12, 41)
        Me.lblTvrTyp.Name = "lblTvrTyp"
        Me.lblTvrTyp.Size = New System.Drawing.Size(67, 13)
        Me.lblTvrTyp.TabIndex = 13
        Me.lblTvrTyp.Text = "Tvärsnittstyp"
        '
        'dlgTvarsnittSta
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(435, 252)
        Me.Controls.Add(Me.edtEmodul)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.cmbTvrTyp)
        Me.Controls.Add(Me.edth)
        Me.Controls.Add(Me.edtbw)
        Me.Controls.Add(Me.edtbfok)
        Me.Controls.Add(Me.edttfok)
        Me.Controls.Add(Me.edtbfuk)
        Me.Controls.Add(Me.edttfuk)
        Me.Controls.Add(Me.edttsok)
        Me.Controls.Add(Me.edttsuk)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblh)
        Me.Controls.Add(Me.lblbw)
        Me.Controls.Add(Me.lblfb)
        Me.Controls.Add(Me.lblft)
        Me.Controls.Add(Me.lblts)
        Me.Controls.Add(Me.Enhet_1)
        Me.Controls.Add(Me.Enhet_0)
        Me.Controls.Add(Me.lblTvrTyp)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTvarsnittSta"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Tvärsnitt, mått i mm"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
