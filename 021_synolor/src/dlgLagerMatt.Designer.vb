<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgLagerMatt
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgLagerMatt))
        Me.Frame11 = New System.Windows.Forms.GroupBox()
        Me.Frame13 = New System.Windows.Forms.GroupBox()
        Me.edth_jord_right = New System.Windows.Forms.TextBox()
        Me.edth_jord_left = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Frame12 = New System.Windows.Forms.GroupBox()
        Me.edtYc = New System.Windows.Forms.TextBox()
        Me.edtYf = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.edtqoverlast = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Frame10 = New System.Windows.Forms.GroupBox()
        Me.cmbMetod = New System.Windows.Forms.ComboBox()
        Me.frameNb = New System.Windows.Forms.GroupBox()
        Me.edtNby_y = New System.Windows.Forms.TextBox()
        Me.edtNbx_x = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnMd2ordningen = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.Frame8 = New System.Windows.Forms.GroupBox()
        Me.edtxv_right = New System.Windows.Forms.TextBox()
        Me.edtxv_left = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.edtxm_right = New System.Windows.Forms.TextBox()
        Me.edtxm_left = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtSnedstallning_teta_y = New System.Windows.Forms.TextBox()
        Me.edtSnedstallning_teta_x = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.edtSnedstallning_e_lager = New System.Windows.Forms.TextBox()
        Me.btnCalcSnedstallning = New System.Windows.Forms.Button()
        Me.edtSnedstallning_e0 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.edtt_bpl = New System.Windows.Forms.TextBox()
        Me.edtBx = New System.Windows.Forms.TextBox()
        Me.edtBy = New System.Windows.Forms.TextBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.edtYpc = New System.Windows.Forms.TextBox()
        Me.edtXpc = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.edtAntalLager = New System.Windows.Forms.TextBox()
        Me.edtcclager = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chkLagerfriktionStd = New System.Windows.Forms.CheckBox()
        Me.frameLagerfriktion = New System.Windows.Forms.GroupBox()
        Me.cmbLagerTyp = New System.Windows.Forms.ComboBox()
        Me.edtareaPTFE = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblAreaPTFE = New System.Windows.Forms.Label()
        Me.lblm2 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame11.SuspendLayout()
        Me.Frame13.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.frameNb.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame8.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.frameLagerfriktion.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me.Frame13)
        Me.Frame11.Controls.Add(Me.Frame12)
        Me.Frame11.Controls.Add(Me.edtqoverlast)
        Me.Frame11.Controls.Add(Me.Label19)
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(302, 220)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(203, 147)
        Me.Frame11.TabIndex = 35
        Me.Frame11.TabStop = False
        Me.Frame11.Text = "Laster"
        '
        'Frame13
        '
        Me.Frame13.BackColor = System.Drawing.SystemColors.Control
        Me.Frame13.Controls.Add(Me.edth_jord_right)
        Me.Frame13.Controls.Add(Me.edth_jord_left)
        Me.Frame13.Controls.Add(Me.Label22)
        Me.Frame13.Controls.Add(Me.Label20)
        Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame13.Location = New System.Drawing.Point(8, 42)
        Me.Frame13.Name = "Frame13"
        Me.Frame13.Size = New System.Drawing.Size(187, 41)
        Me.Frame13.TabIndex = 37
        Me.Frame13.TabStop = False
        Me.Frame13.Text = "Jordfyllning på bottenplatta"
        '
        'edth_jord_right
        '
        Me.edth_jord_right.BackColor = System.Drawing.SystemColors.Window
        Me.edth_jord_right.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edth_jord_right.Location = New System.Drawing.Point(138, 16)
        Me.edth_jord_right.Name = "edth_jord_right"
        Me.edth_jord_right.Size = New System.Drawing.Size(41, 20)
        Me.edth_jord_right.TabIndex = 39
        Me.edth_jord_right.Text = "Text1"
        Me.edth_jord_right.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edth_jord_left
        '
        Me.edth_jord_left.BackColor = System.Drawing.SystemColors.Window
        Me.edth_jord_left.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edth_jord_left.Location = New System.Drawing.Point(49, 16)
        Me.edth_jord_left.Name = "edth_jord_left"
        Me.edth_jord_left.Size = New System.Drawing.Size(41, 20)
        Me.edth_jord_left.TabIndex = 38
        Me.edth_jord_left.Text = "Text2"
        Me.edth_jord_left.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(96, 19)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(34, 13)
        Me.Label22.TabIndex = 70
        Me.Label22.Text = "höger"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(42, 13)
        Me.Label20.TabIndex = 69
        Me.Label20.Text = "vänster"
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me.edtYc)
        Me.Frame12.Controls.Add(Me.edtYf)
        Me.Frame12.Controls.Add(Me.Label24)
        Me.Frame12.Controls.Add(Me.Label23)
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(6, 89)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.Size = New System.Drawing.Size(187, 50)
        Me.Frame12.TabIndex = 40
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "Tunghet [kN/m³]"
        '
        'edtYc
        '
        Me.edtYc.BackColor = System.Drawing.SystemColors.Window
        Me.edtYc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYc.Location = New System.Drawing.Point(50, 21)
        Me.edtYc.Name = "edtYc"
        Me.edtYc.Size = New System.Drawing.Size(41, 20)
        Me.edtYc.TabIndex = 41
        Me.edtYc.Text = "Text24"
        Me.edtYc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtYf
        '
        Me.edtYf.BackColor = System.Drawing.SystemColors.Window
        Me.edtYf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYf.Location = New System.Drawing.Point(138, 21)
        Me.edtYf.Name = "edtYf"
        Me.edtYf.Size = New System.Drawing.Size(41, 20)
        Me.edtYf.TabIndex = 42
        Me.edtYf.Text = "Text20"
        Me.edtYf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 24)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(41, 13)
        Me.Label24.TabIndex = 66
        Me.Label24.Text = "Betong"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(96, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 65
        Me.Label23.Text = "Jord"
        '
        'edtqoverlast
        '
        Me.edtqoverlast.BackColor = System.Drawing.SystemColors.Window
        Me.edtqoverlast.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtqoverlast.Location = New System.Drawing.Point(81, 16)
        Me.edtqoverlast.Name = "edtqoverlast"
        Me.edtqoverlast.Size = New System.Drawing.Size(50, 20)
        Me.edtqoverlast.TabIndex = 36
        Me.edtqoverlast.Text = "Text1"
        Me.edtqoverlast.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 13)
        Me.Label19.TabIndex = 63
        Me.Label19.Text = "Överlast"
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.cmbMetod)
        Me.Frame10.Controls.Add(Me.frameNb)
        Me.Frame10.Controls.Add(Me.btnMd2ordningen)
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(12, 220)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(284, 147)
        Me.Frame10.TabIndex = 15
        Me.Frame10.TabStop = False
        Me.Frame10.Text = "Andra ordningens tilläggsmoment"
        '
        'cmbMetod
        '
        Me.cmbMetod.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMetod.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMetod.Location = New System.Drawing.Point(8, 24)
        Me.cmbMetod.Name = "cmbMetod"
        Me.cmbMetod.Size = New System.Drawing.Size(163, 21)
        Me.cmbMetod.TabIndex = 16
        Me.cmbMetod.Text = "Combo1"
        '
        'frameNb
        '
        Me.frameNb.BackColor = System.Drawing.SystemColors.Control
        Me.frameNb.Controls.Add(Me.edtNby_y)
        Me.frameNb.Controls.Add(Me.edtNbx_x)
        Me.frameNb.Controls.Add(Me.Label3)
        Me.frameNb.Controls.Add(Me.Label2)
        Me.frameNb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameNb.Location = New System.Drawing.Point(8, 57)
        Me.frameNb.Name = "frameNb"
        Me.frameNb.Size = New System.Drawing.Size(211, 58)
        Me.frameNb.TabIndex = 18
        Me.frameNb.TabStop = False
        Me.frameNb.Text = "Nb [kN], Ec 2 ekv. 5.28"
        '
        'edtNby_y
        '
        Me.edtNby_y.BackColor = System.Drawing.SystemColors.Window
        Me.edtNby_y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtNby_y.Location = New System.Drawing.Point(130, 24)
        Me.edtNby_y.Name = "edtNby_y"
        Me.edtNby_y.Size = New System.Drawing.Size(66, 20)
        Me.edtNby_y.TabIndex = 20
        Me.edtNby_y.Text = "Text1"
        Me.edtNby_y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtNbx_x
        '
        Me.edtNbx_x.BackColor = System.Drawing.SystemColors.Window
        Me.edtNbx_x.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtNbx_x.Location = New System.Drawing.Point(40, 24)
        Me.edtNbx_x.Name = "edtNbx_x"
        Me.edtNbx_x.Size = New System.Drawing.Size(58, 20)
        Me.edtNbx_x.TabIndex = 19
        Me.edtNbx_x.Text = "Text1"
        Me.edtNbx_x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(107, 27)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 61
        Me.Label3.Text = "y-y"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "x-x"
        '
        'btnMd2ordningen
        '
        Me.btnMd2ordningen.BackColor = System.Drawing.SystemColors.Control
        Me.btnMd2ordningen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMd2ordningen.Location = New System.Drawing.Point(177, 24)
        Me.btnMd2ordningen.Name = "btnMd2ordningen"
        Me.btnMd2ordningen.Size = New System.Drawing.Size(25, 21)
        Me.btnMd2ordningen.TabIndex = 17
        Me.btnMd2ordningen.Text = ">>"
        Me.btnMd2ordningen.UseVisualStyleBackColor = True
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(333, 376)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 43
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.Frame8)
        Me.Frame6.Controls.Add(Me.Frame7)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(302, 124)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(203, 90)
        Me.Frame6.TabIndex = 28
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Snitt för snittkraftsberäkning"
        '
        'Frame8
        '
        Me.Frame8.BackColor = System.Drawing.SystemColors.Control
        Me.Frame8.Controls.Add(Me.edtxv_right)
        Me.Frame8.Controls.Add(Me.edtxv_left)
        Me.Frame8.Controls.Add(Me.Label16)
        Me.Frame8.Controls.Add(Me.Label15)
        Me.Frame8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame8.Location = New System.Drawing.Point(105, 16)
        Me.Frame8.Name = "Frame8"
        Me.Frame8.Size = New System.Drawing.Size(90, 66)
        Me.Frame8.TabIndex = 32
        Me.Frame8.TabStop = False
        Me.Frame8.Text = "Tvärkraft"
        '
        'edtxv_right
        '
        Me.edtxv_right.BackColor = System.Drawing.SystemColors.Window
        Me.edtxv_right.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtxv_right.Location = New System.Drawing.Point(32, 40)
        Me.edtxv_right.Name = "edtxv_right"
        Me.edtxv_right.Size = New System.Drawing.Size(41, 20)
        Me.edtxv_right.TabIndex = 34
        Me.edtxv_right.Text = "Text4"
        Me.edtxv_right.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtxv_left
        '
        Me.edtxv_left.BackColor = System.Drawing.SystemColors.Window
        Me.edtxv_left.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtxv_left.Location = New System.Drawing.Point(32, 16)
        Me.edtxv_left.Name = "edtxv_left"
        Me.edtxv_left.Size = New System.Drawing.Size(41, 20)
        Me.edtxv_left.TabIndex = 33
        Me.edtxv_left.Text = "Text3"
        Me.edtxv_left.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 43)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(24, 13)
        Me.Label16.TabIndex = 43
        Me.Label16.Text = "xv2"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(24, 13)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "xv1"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.edtxm_right)
        Me.Frame7.Controls.Add(Me.edtxm_left)
        Me.Frame7.Controls.Add(Me.Label14)
        Me.Frame7.Controls.Add(Me.Label13)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(8, 16)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(90, 66)
        Me.Frame7.TabIndex = 29
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Moment"
        '
        'edtxm_right
        '
        Me.edtxm_right.BackColor = System.Drawing.SystemColors.Window
        Me.edtxm_right.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtxm_right.Location = New System.Drawing.Point(36, 40)
        Me.edtxm_right.Name = "edtxm_right"
        Me.edtxm_right.Size = New System.Drawing.Size(41, 20)
        Me.edtxm_right.TabIndex = 31
        Me.edtxm_right.Text = "Text2"
        Me.edtxm_right.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtxm_left
        '
        Me.edtxm_left.BackColor = System.Drawing.SystemColors.Window
        Me.edtxm_left.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtxm_left.Location = New System.Drawing.Point(36, 16)
        Me.edtxm_left.Name = "edtxm_left"
        Me.edtxm_left.Size = New System.Drawing.Size(41, 20)
        Me.edtxm_left.TabIndex = 30
        Me.edtxm_left.Text = "Text1"
        Me.edtxm_left.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(26, 13)
        Me.Label14.TabIndex = 41
        Me.Label14.Text = "xm2"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 19)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(26, 13)
        Me.Label13.TabIndex = 40
        Me.Label13.Text = "xm1"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Frame1)
        Me.Frame3.Controls.Add(Me.edtSnedstallning_e_lager)
        Me.Frame3.Controls.Add(Me.btnCalcSnedstallning)
        Me.Frame3.Controls.Add(Me.edtSnedstallning_e0)
        Me.Frame3.Controls.Add(Me.Label18)
        Me.Frame3.Controls.Add(Me.Label17)
        Me.Frame3.Controls.Add(Me.Label7)
        Me.Frame3.Controls.Add(Me.Label8)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 124)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(284, 90)
        Me.Frame3.TabIndex = 8
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Snedställning"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtSnedstallning_teta_y)
        Me.Frame1.Controls.Add(Me.edtSnedstallning_teta_x)
        Me.Frame1.Controls.Add(Me.Label12)
        Me.Frame1.Controls.Add(Me.Label10)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(138, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(139, 74)
        Me.Frame1.TabIndex = 12
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Teta"
        '
        'edtSnedstallning_teta_y
        '
        Me.edtSnedstallning_teta_y.BackColor = System.Drawing.SystemColors.Window
        Me.edtSnedstallning_teta_y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtSnedstallning_teta_y.Location = New System.Drawing.Point(24, 41)
        Me.edtSnedstallning_teta_y.Name = "edtSnedstallning_teta_y"
        Me.edtSnedstallning_teta_y.Size = New System.Drawing.Size(41, 20)
        Me.edtSnedstallning_teta_y.TabIndex = 14
        Me.edtSnedstallning_teta_y.Text = "Text1"
        Me.edtSnedstallning_teta_y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtSnedstallning_teta_x
        '
        Me.edtSnedstallning_teta_x.BackColor = System.Drawing.SystemColors.Window
        Me.edtSnedstallning_teta_x.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtSnedstallning_teta_x.Location = New System.Drawing.Point(24, 16)
        Me.edtSnedstallning_teta_x.Name = "edtSnedstallning_teta_x"
        Me.edtSnedstallning_teta_x.Size = New System.Drawing.Size(41, 20)
        Me.edtSnedstallning_teta_x.TabIndex = 13
        Me.edtSnedstallning_teta_x.Text = "Text2"
        Me.edtSnedstallning_teta_x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 44)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(12, 13)
        Me.Label12.TabIndex = 49
        Me.Label12.Text = "y"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 19)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(12, 13)
        Me.Label10.TabIndex = 48
        Me.Label10.Text = "x"
        '
        'edtSnedstallning_e_lager
        '
        Me.edtSnedstallning_e_lager.BackColor = System.Drawing.SystemColors.Window
        Me.edtSnedstallning_e_lager.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtSnedstallning_e_lager.Location = New System.Drawing.Point(49, 49)
        Me.edtSnedstallning_e_lager.Name = "edtSnedstallning_e_lager"
        Me.edtSnedstallning_e_lager.Size = New System.Drawing.Size(41, 20)
        Me.edtSnedstallning_e_lager.TabIndex = 11
        Me.edtSnedstallning_e_lager.Text = "Text1"
        Me.edtSnedstallning_e_lager.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnCalcSnedstallning
        '
        Me.btnCalcSnedstallning.BackColor = System.Drawing.SystemColors.Control
        Me.btnCalcSnedstallning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCalcSnedstallning.Location = New System.Drawing.Point(81, 0)
        Me.btnCalcSnedstallning.Name = "btnCalcSnedstallning"
        Me.btnCalcSnedstallning.Size = New System.Drawing.Size(25, 17)
        Me.btnCalcSnedstallning.TabIndex = 9
        Me.btnCalcSnedstallning.Text = ">>"
        Me.btnCalcSnedstallning.UseVisualStyleBackColor = True
        '
        'edtSnedstallning_e0
        '
        Me.edtSnedstallning_e0.BackColor = System.Drawing.SystemColors.Window
        Me.edtSnedstallning_e0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtSnedstallning_e0.Location = New System.Drawing.Point(49, 24)
        Me.edtSnedstallning_e0.Name = "edtSnedstallning_e0"
        Me.edtSnedstallning_e0.Size = New System.Drawing.Size(41, 20)
        Me.edtSnedstallning_e0.TabIndex = 10
        Me.edtSnedstallning_e0.Text = "Text2"
        Me.edtSnedstallning_e0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(96, 52)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(23, 13)
        Me.Label18.TabIndex = 46
        Me.Label18.Text = "mm"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(39, 13)
        Me.Label17.TabIndex = 45
        Me.Label17.Text = "e lager"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "e0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(96, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(23, 13)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "mm"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.edtt_bpl)
        Me.Frame5.Controls.Add(Me.edtBx)
        Me.Frame5.Controls.Add(Me.edtBy)
        Me.Frame5.Controls.Add(Me.Frame4)
        Me.Frame5.Controls.Add(Me.Label21)
        Me.Frame5.Controls.Add(Me.Label5)
        Me.Frame5.Controls.Add(Me.Label6)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(302, 12)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(203, 106)
        Me.Frame5.TabIndex = 21
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Geometri [m]"
        '
        'edtt_bpl
        '
        Me.edtt_bpl.BackColor = System.Drawing.SystemColors.Window
        Me.edtt_bpl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtt_bpl.Location = New System.Drawing.Point(40, 73)
        Me.edtt_bpl.Name = "edtt_bpl"
        Me.edtt_bpl.Size = New System.Drawing.Size(41, 20)
        Me.edtt_bpl.TabIndex = 24
        Me.edtt_bpl.Text = "Text3"
        Me.edtt_bpl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtBx
        '
        Me.edtBx.BackColor = System.Drawing.SystemColors.Window
        Me.edtBx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBx.Location = New System.Drawing.Point(40, 24)
        Me.edtBx.Name = "edtBx"
        Me.edtBx.Size = New System.Drawing.Size(41, 20)
        Me.edtBx.TabIndex = 22
        Me.edtBx.Text = "Text3"
        Me.edtBx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtBy
        '
        Me.edtBy.BackColor = System.Drawing.SystemColors.Window
        Me.edtBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBy.Location = New System.Drawing.Point(40, 49)
        Me.edtBy.Name = "edtBy"
        Me.edtBy.Size = New System.Drawing.Size(41, 20)
        Me.edtBy.TabIndex = 23
        Me.edtBy.Text = "Text4"
        Me.edtBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.edtYpc)
        Me.Frame4.Controls.Add(Me.edtXpc)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(113, 16)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(82, 82)
        Me.Frame4.TabIndex = 25
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Lastpunkt"
        '
        'edtYpc
        '
        Me.edtYpc.BackColor = System.Drawing.SystemColors.Window
        Me.edtYpc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYpc.Location = New System.Drawing.Point(8, 45)
        Me.edtYpc.Name = "edtYpc"
        Me.edtYpc.Size = New System.Drawing.Size(41, 20)
        Me.edtYpc.TabIndex = 27
        Me.edtYpc.Text = "Text23"
        Me.edtYpc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtXpc
        '
        Me.edtXpc.BackColor = System.Drawing.SystemColors.Window
        Me.edtXpc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtXpc.Location = New System.Drawing.Point(8, 19)
        Me.edtXpc.Name = "edtXpc"
        Me.edtXpc.Size = New System.Drawing.Size(41, 20)
        Me.edtXpc.TabIndex = 26
        Me.edtXpc.Text = "Text22"
        Me.edtXpc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 76)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 13)
        Me.Label21.TabIndex = 67
        Me.Label21.Text = "t bpl"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "bx"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "by"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Frame9)
        Me.Frame2.Controls.Add(Me.chkLagerfriktionStd)
        Me.Frame2.Controls.Add(Me.frameLagerfriktion)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 12)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(284, 106)
        Me.Frame2.TabIndex = 1
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Lager"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.edtAntalLager)
        Me.Frame9.Controls.Add(Me.edtcclager)
        Me.Frame9.Controls.Add(Me.Label9)
        Me.Frame9.Controls.Add(Me.Label1)
        Me.Frame9.Controls.Add(Me.Label11)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(178, 16)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(98, 82)
        Me.Frame9.TabIndex = 5
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Lager"
        '
        'edtAntalLager
        '
        Me.edtAntalLager.BackColor = System.Drawing.SystemColors.Window
        Me.edtAntalLager.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAntalLager.Location = New System.Drawing.Point(40, 24)
        Me.edtAntalLager.Name = "edtAntalLager"
        Me.edtAntalLager.Size = New System.Drawing.Size(33, 20)
        Me.edtAntalLager.TabIndex = 6
        Me.edtAntalLager.Text = "Text2"
        Me.edtAntalLager.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtcclager
        '
        Me.edtcclager.BackColor = System.Drawing.SystemColors.Window
        Me.edtcclager.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtcclager.Location = New System.Drawing.Point(40, 49)
        Me.edtcclager.Name = "edtcclager"
        Me.edtcclager.Size = New System.Drawing.Size(33, 20)
        Me.edtcclager.TabIndex = 7
        Me.edtcclager.Text = "Text1"
        Me.edtcclager.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 13)
        Me.Label9.TabIndex = 57
        Me.Label9.Text = "Antal"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 13)
        Me.Label1.TabIndex = 56
        Me.Label1.Text = "c/c "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(74, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 13)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "m"
        '
        'chkLagerfriktionStd
        '
        Me.chkLagerfriktionStd.AutoSize = True
        Me.chkLagerfriktionStd.BackColor = System.Drawing.SystemColors.Control
        Me.chkLagerfriktionStd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLagerfriktionStd.Location = New System.Drawing.Point(8, 16)
        Me.chkLagerfriktionStd.Name = "chkLagerfriktionStd"
        Me.chkLagerfriktionStd.Size = New System.Drawing.Size(101, 17)
        Me.chkLagerfriktionStd.TabIndex = 2
        Me.chkLagerfriktionStd.Text = "Lagerfriktion 5%"
        Me.chkLagerfriktionStd.UseVisualStyleBackColor = True
        '
        'frameLagerfriktion
        '
        Me.frameLagerfriktion.BackColor = System.Drawing.SystemColors.Control
        Me.frameLagerfriktion.Controls.Add(Me.cmbLagerTyp)
        Me.frameLagerfriktion.Controls.Add(Me.edtareaPTFE)
        Me.frameLagerfriktion.Controls.Add(Me.Label4)
        Me.frameLagerfriktion.Controls.Add(Me.lblAreaPTFE)
        Me.frameLagerfriktion.Controls.Add(Me.lblm2)
        Me.frameLagerfriktion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameLagerfriktion.Location = New System.Drawing.Point(8, 16)
        Me.frameLagerfriktion.Name = "frameLagerfriktion"
        Me.frameLagerfriktion.Size = New System.Drawing.Size(163, 82)
        Me.frameLagerfriktion.TabIndex = 3
        Me.frameLagerfriktion.TabStop = False
        '
        'cmbLagerTyp
        '
        Me.cmbLagerTyp.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLagerTyp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbLagerTyp.Location = New System.Drawing.Point(65, 24)
        Me.cmbLagerTyp.Name = "cmbLagerTyp"
        Me.cmbLagerTyp.Size = New System.Drawing.Size(90, 21)
        Me.cmbLagerTyp.TabIndex = 3
        Me.cmbLagerTyp.Text = "Combo1"
        '
        'edtareaPTFE
        '
        Me.edtareaPTFE.BackColor = System.Drawing.SystemColors.Window
        Me.edtareaPTFE.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtareaPTFE.Location = New System.Drawing.Point(64, 49)
        Me.edtareaPTFE.Name = "edtareaPTFE"
        Me.edtareaPTFE.Size = New System.Drawing.Size(33, 20)
        Me.edtareaPTFE.TabIndex = 4
        Me.edtareaPTFE.Text = "Text3"
        Me.edtareaPTFE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 53
        Me.Label4.Text = "Lager"
        '
        'lblAreaPTFE
        '
        Me.lblAreaPTFE.AutoSize = True
        Me.lblAreaPTFE.BackColor = System.Drawing.SystemColors.Control
        Me.lblAreaPTFE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblAreaPTFE.Location = New System.Drawing.Point(8, 52)
        Me.lblAreaPTFE.Name = "lblAreaPTFE"
        Me.lblAreaPTFE.Size = New System.Drawing.Size(56, 13)
        Me.lblAreaPTFE.TabIndex = 52
        Me.lblAreaPTFE.Text = "AreaPTFE"
        '
        'lblm2
        '
        Me.lblm2.BackColor = System.Drawing.SystemColors.Control
        Me.lblm2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblm2.Location = New System.Drawing.Point(103, 52)
        Me.lblm2.Name = "lblm2"
        Me.lblm2.Size = New System.Drawing.Size(51, 17)
        Me.lblm2.TabIndex = 51
        Me.lblm2.Text = "m²"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(423, 376)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgLagerMatt
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(519, 412)
        Me.Controls.Add(Me.Frame11)
        Me.Controls.Add(Me.Frame10)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgLagerMatt"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Förutsättningar"
        Me.Frame11.ResumeLayout(False)
        Me.Frame11.PerformLayout()
        Me.Frame13.ResumeLayout(False)
        Me.Frame13.PerformLayout()
        Me.Frame12.ResumeLayout(False)
        Me.Frame12.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.frameNb.ResumeLayout(False)
        Me.frameNb.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame8.ResumeLayout(False)
        Me.Frame8.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.frameLagerfriktion.ResumeLayout(False)
        Me.frameLagerfriktion.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame11 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame13 As System.Windows.Forms.GroupBox
    Friend WithEvents edth_jord_right As System.Windows.Forms.TextBox
    Friend WithEvents edth_jord_left As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Frame12 As System.Windows.Forms.GroupBox
    Friend WithEvents edtYc As System.Windows.Forms.TextBox
    Friend WithEvents edtYf As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents edtqoverlast As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Frame10 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMetod As System.Windows.Forms.ComboBox
    Friend WithEvents frameNb As System.Windows.Forms.GroupBox
    Friend WithEvents edtNby_y As System.Windows.Forms.TextBox
    Friend WithEvents edtNbx_x As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnMd2ordningen As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame8 As System.Windows.Forms.GroupBox
    Friend WithEvents edtxv_right As System.Windows.Forms.TextBox
    Friend WithEvents edtxv_left As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents edtxm_right As System.Windows.Forms.TextBox
    Friend WithEvents edtxm_left As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtSnedstallning_teta_y As System.Windows.Forms.TextBox
    Friend WithEvents edtSnedstallning_teta_x As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents edtSnedstallning_e_lager As System.Windows.Forms.TextBox
    Friend WithEvents btnCalcSnedstallning As System.Windows.Forms.Button
    Friend WithEvents edtSnedstallning_e0 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents edtt_bpl As System.Windows.Forms.TextBox
    Friend WithEvents edtBx As System.Windows.Forms.TextBox
    Friend WithEvents edtBy As System.Windows.Forms.TextBox
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents edtYpc As System.Windows.Forms.TextBox
    Friend WithEvents edtXpc As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame9 As System.Windows.Forms.GroupBox
    Friend WithEvents edtAntalLager As System.Windows.Forms.TextBox
    Friend WithEvents edtcclager As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkLagerfriktionStd As System.Windows.Forms.CheckBox
    Friend WithEvents frameLagerfriktion As System.Windows.Forms.GroupBox
    Friend WithEvents cmbLagerTyp As System.Windows.Forms.ComboBox
    Friend WithEvents edtareaPTFE As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblAreaPTFE As System.Windows.Forms.Label
    Friend WithEvents lblm2 As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
