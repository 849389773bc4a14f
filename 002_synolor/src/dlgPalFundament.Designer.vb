<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgPalFundament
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgPalFundament))
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.edtwkmax = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtQbruks = New System.Windows.Forms.TextBox()
        Me.edtQbrott = New System.Windows.Forms.TextBox()
        Me.edtPelarDim = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.framePalplatta = New System.Windows.Forms.GroupBox()
        Me.edtPlattah = New System.Windows.Forms.TextBox()
        Me.edtPlattaby = New System.Windows.Forms.TextBox()
        Me.edtKantavstand_y = New System.Windows.Forms.TextBox()
        Me.edtPlattabx = New System.Windows.Forms.TextBox()
        Me.edtKantavstand_x = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.framePalar = New System.Windows.Forms.GroupBox()
        Me.edtTolerans = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.edtPalIngjutsLangd = New System.Windows.Forms.TextBox()
        Me.edtPalBredd = New System.Windows.Forms.TextBox()
        Me.cmbPalAntal = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.framePalplatta.SuspendLayout()
        Me.framePalar.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.edtwkmax)
        Me.Frame2.Controls.Add(Me.Label15)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(200, 161)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(155, 45)
        Me.Frame2.TabIndex = 4
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Sprickkontroll"
        '
        'edtwkmax
        '
        Me.edtwkmax.BackColor = System.Drawing.SystemColors.Window
        Me.edtwkmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtwkmax.Location = New System.Drawing.Point(97, 19)
        Me.edtwkmax.Name = "edtwkmax"
        Me.edtwkmax.Size = New System.Drawing.Size(41, 22)
        Me.edtwkmax.TabIndex = 0
        Me.edtwkmax.Text = "Text1"
        Me.edtwkmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(104, 17)
        Me.Label15.TabIndex = 33
        Me.Label15.Text = "Max spricbredd"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtQbruks)
        Me.Frame1.Controls.Add(Me.edtQbrott)
        Me.Frame1.Controls.Add(Me.edtPelarDim)
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label11)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label13)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(182, 97)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Pelare"
        '
        'edtQbruks
        '
        Me.edtQbruks.BackColor = System.Drawing.SystemColors.Window
        Me.edtQbruks.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtQbruks.Location = New System.Drawing.Point(95, 71)
        Me.edtQbruks.Name = "edtQbruks"
        Me.edtQbruks.Size = New System.Drawing.Size(41, 22)
        Me.edtQbruks.TabIndex = 2
        Me.edtQbruks.Text = "Text3"
        Me.edtQbruks.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtQbrott
        '
        Me.edtQbrott.BackColor = System.Drawing.SystemColors.Window
        Me.edtQbrott.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtQbrott.Location = New System.Drawing.Point(95, 45)
        Me.edtQbrott.Name = "edtQbrott"
        Me.edtQbrott.Size = New System.Drawing.Size(41, 22)
        Me.edtQbrott.TabIndex = 1
        Me.edtQbrott.Text = "Text2"
        Me.edtQbrott.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtPelarDim
        '
        Me.edtPelarDim.BackColor = System.Drawing.SystemColors.Window
        Me.edtPelarDim.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtPelarDim.Location = New System.Drawing.Point(95, 19)
        Me.edtPelarDim.Name = "edtPelarDim"
        Me.edtPelarDim.Size = New System.Drawing.Size(41, 22)
        Me.edtPelarDim.TabIndex = 0
        Me.edtPelarDim.Text = "Text1"
        Me.edtPelarDim.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(142, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(30, 17)
        Me.Label14.TabIndex = 31
        Me.Label14.Text = "mm"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 74)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 17)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Bruksgräns"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(74, 17)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "Brottgräns"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(142, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 17)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "kN"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(142, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 17)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "kN"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(6, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 17)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "Dimension"
        '
        'framePalplatta
        '
        Me.framePalplatta.BackColor = System.Drawing.SystemColors.Control
        Me.framePalplatta.Controls.Add(Me.edtPlattah)
        Me.framePalplatta.Controls.Add(Me.edtPlattaby)
        Me.framePalplatta.Controls.Add(Me.edtKantavstand_y)
        Me.framePalplatta.Controls.Add(Me.edtPlattabx)
        Me.framePalplatta.Controls.Add(Me.edtKantavstand_x)
        Me.framePalplatta.Controls.Add(Me.Label3)
        Me.framePalplatta.Controls.Add(Me.Label2)
        Me.framePalplatta.Controls.Add(Me.Label1)
        Me.framePalplatta.Controls.Add(Me.Label7)
        Me.framePalplatta.Controls.Add(Me.Label8)
        Me.framePalplatta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framePalplatta.Location = New System.Drawing.Point(12, 115)
        Me.framePalplatta.Name = "framePalplatta"
        Me.framePalplatta.Size = New System.Drawing.Size(182, 153)
        Me.framePalplatta.TabIndex = 2
        Me.framePalplatta.TabStop = False
        Me.framePalplatta.Text = "Fundament [mm]"
        '
        'edtPlattah
        '
        Me.edtPlattah.BackColor = System.Drawing.SystemColors.Window
        Me.edtPlattah.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtPlattah.Location = New System.Drawing.Point(95, 71)
        Me.edtPlattah.Name = "edtPlattah"
        Me.edtPlattah.Size = New System.Drawing.Size(41, 22)
        Me.edtPlattah.TabIndex = 2
        Me.edtPlattah.Text = "Text4"
        Me.edtPlattah.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtPlattaby
        '
        Me.edtPlattaby.BackColor = System.Drawing.SystemColors.Window
        Me.edtPlattaby.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtPlattaby.Location = New System.Drawing.Point(95, 45)
        Me.edtPlattaby.Name = "edtPlattaby"
        Me.edtPlattaby.Size = New System.Drawing.Size(41, 22)
        Me.edtPlattaby.TabIndex = 1
        Me.edtPlattaby.Text = "Text3"
        Me.edtPlattaby.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtKantavstand_y
        '
        Me.edtKantavstand_y.BackColor = System.Drawing.SystemColors.Window
        Me.edtKantavstand_y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtKantavstand_y.Location = New System.Drawing.Point(95, 123)
        Me.edtKantavstand_y.Name = "edtKantavstand_y"
        Me.edtKantavstand_y.Size = New System.Drawing.Size(41, 22)
        Me.edtKantavstand_y.TabIndex = 4
        Me.edtKantavstand_y.Text = "Text1"
        Me.edtKantavstand_y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtPlattabx
        '
        Me.edtPlattabx.BackColor = System.Drawing.SystemColors.Window
        Me.edtPlattabx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtPlattabx.Location = New System.Drawing.Point(95, 19)
        Me.edtPlattabx.Name = "edtPlattabx"
        Me.edtPlattabx.Size = New System.Drawing.Size(41, 22)
        Me.edtPlattabx.TabIndex = 0
        Me.edtPlattabx.Text = "Text2"
        Me.edtPlattabx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtKantavstand_x
        '
        Me.edtKantavstand_x.BackColor = System.Drawing.SystemColors.Window
        Me.edtKantavstand_x.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtKantavstand_x.Location = New System.Drawing.Point(95, 97)
        Me.edtKantavstand_x.Name = "edtKantavstand_x"
        Me.edtKantavstand_x.Size = New System.Drawing.Size(41, 22)
        Me.edtKantavstand_x.TabIndex = 3
        Me.edtKantavstand_x.Text = "Text1"
        Me.edtKantavstand_x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(4, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 17)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Tjocklek"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 17)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Längd, x"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 17)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Bredd, y"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 17)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Kantavstånd, x"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 17)
        Me.Label8.TabIndex = 24
        Me.Label8.Text = "Kantavstånd, y"
        '
        'framePalar
        '
        Me.framePalar.BackColor = System.Drawing.SystemColors.Control
        Me.framePalar.Controls.Add(Me.edtTolerans)
        Me.framePalar.Controls.Add(Me.Label16)
        Me.framePalar.Controls.Add(Me.edtPalIngjutsLangd)
        Me.framePalar.Controls.Add(Me.edtPalBredd)
        Me.framePalar.Controls.Add(Me.cmbPalAntal)
        Me.framePalar.Controls.Add(Me.Label6)
        Me.framePalar.Controls.Add(Me.Label5)
        Me.framePalar.Controls.Add(Me.Label4)
        Me.framePalar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framePalar.Location = New System.Drawing.Point(200, 21)
        Me.framePalar.Name = "framePalar"
        Me.framePalar.Size = New System.Drawing.Size(155, 133)
        Me.framePalar.TabIndex = 3
        Me.framePalar.TabStop = False
        Me.framePalar.Text = "Pålar [mm]"
        '
        'edtTolerans
        '
        Me.edtTolerans.BackColor = System.Drawing.SystemColors.Window
        Me.edtTolerans.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtTolerans.Location = New System.Drawing.Point(96, 98)
        Me.edtTolerans.Name = "edtTolerans"
        Me.edtTolerans.Size = New System.Drawing.Size(41, 22)
        Me.edtTolerans.TabIndex = 3
        Me.edtTolerans.Text = "Text1"
        Me.edtTolerans.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 103)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 17)
        Me.Label16.TabIndex = 25
        Me.Label16.Text = "Tolerans"
        '
        'edtPalIngjutsLangd
        '
        Me.edtPalIngjutsLangd.BackColor = System.Drawing.SystemColors.Window
        Me.edtPalIngjutsLangd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtPalIngjutsLangd.Location = New System.Drawing.Point(97, 72)
        Me.edtPalIngjutsLangd.Name = "edtPalIngjutsLangd"
        Me.edtPalIngjutsLangd.Size = New System.Drawing.Size(41, 22)
        Me.edtPalIngjutsLangd.TabIndex = 2
        Me.edtPalIngjutsLangd.Text = "Text1"
        Me.edtPalIngjutsLangd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtPalBredd
        '
        Me.edtPalBredd.BackColor = System.Drawing.SystemColors.Window
        Me.edtPalBredd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtPalBredd.Location = New System.Drawing.Point(97, 46)
        Me.edtPalBredd.Name = "edtPalBredd"
        Me.edtPalBredd.Size = New System.Drawing.Size(41, 22)
        Me.edtPalBredd.TabIndex = 1
        Me.edtPalBredd.Text = "Text1"
        Me.edtPalBredd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbPalAntal
        '
        Me.cmbPalAntal.BackColor = System.Drawing.SystemColors.Window
        Me.cmbPalAntal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbPalAntal.Location = New System.Drawing.Point(97, 19)
        Me.cmbPalAntal.Name = "cmbPalAntal"
        Me.cmbPalAntal.Size = New System.Drawing.Size(41, 24)
        Me.cmbPalAntal.TabIndex = 0
        Me.cmbPalAntal.Text = "Combo1"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 17)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "Ingjutningsdjup"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 17)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Dimension"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 17)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Antal"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(301, 258)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Nästa >"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(211, 258)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 14
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'dlgPalFundament
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(397, 294)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.framePalplatta)
        Me.Controls.Add(Me.framePalar)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnBacka)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgPalFundament"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Geometri"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.framePalplatta.ResumeLayout(False)
        Me.framePalplatta.PerformLayout()
        Me.framePalar.ResumeLayout(False)
        Me.framePalar.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents edtwkmax As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtQbruks As System.Windows.Forms.TextBox
    Friend WithEvents edtQbrott As System.Windows.Forms.TextBox
    Friend WithEvents edtPelarDim As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents framePalplatta As System.Windows.Forms.GroupBox
    Friend WithEvents edtPlattah As System.Windows.Forms.TextBox
    Friend WithEvents edtPlattaby As System.Windows.Forms.TextBox
    Friend WithEvents edtPlattabx As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents framePalar As System.Windows.Forms.GroupBox
    Friend WithEvents edtKantavstand_y As System.Windows.Forms.TextBox
    Friend WithEvents edtKantavstand_x As System.Windows.Forms.TextBox
    Friend WithEvents edtPalIngjutsLangd As System.Windows.Forms.TextBox
    Friend WithEvents edtPalBredd As System.Windows.Forms.TextBox
    Friend WithEvents cmbPalAntal As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents edtTolerans As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnBacka As System.Windows.Forms.Button
End Class
