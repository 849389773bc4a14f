<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGeometriLaster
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgGeometriLaster))
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.edtfi_dim = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.frameGeometri = New System.Windows.Forms.GroupBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.edtd = New System.Windows.Forms.TextBox()
        Me.edtLengd = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.edth = New System.Windows.Forms.TextBox()
        Me.edtb = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.edtt_mur_uk = New System.Windows.Forms.TextBox()
        Me.edtt_mur_ok = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.edtt_bpl_hk = New System.Windows.Forms.TextBox()
        Me.edtb_tass = New System.Windows.Forms.TextBox()
        Me.edtt_bpl_vk = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.edtYc = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtYfm = New System.Windows.Forms.TextBox()
        Me.edtYf = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.frameLaster = New System.Windows.Forms.GroupBox()
        Me.edtZgvy = New System.Windows.Forms.TextBox()
        Me.edtk0_jordtryck = New System.Windows.Forms.TextBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.edtk0_overlast = New System.Windows.Forms.TextBox()
        Me.edtqoverlast = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.edtQz = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Frame6.SuspendLayout()
        Me.frameGeometri.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frameLaster.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.edtfi_dim)
        Me.Frame6.Controls.Add(Me.Label14)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(218, 232)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(244, 60)
        Me.Frame6.TabIndex = 4
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Grundläggning"
        '
        'edtfi_dim
        '
        Me.edtfi_dim.BackColor = System.Drawing.SystemColors.Window
        Me.edtfi_dim.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtfi_dim.Location = New System.Drawing.Point(121, 19)
        Me.edtfi_dim.Name = "edtfi_dim"
        Me.edtfi_dim.Size = New System.Drawing.Size(50, 20)
        Me.edtfi_dim.TabIndex = 0
        Me.edtfi_dim.Text = "Text1"
        Me.edtfi_dim.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(9, 22)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(95, 13)
        Me.Label14.TabIndex = 45
        Me.Label14.Text = "Dim. friktionsvinkel"
        '
        'frameGeometri
        '
        Me.frameGeometri.BackColor = System.Drawing.SystemColors.Control
        Me.frameGeometri.Controls.Add(Me.Frame7)
        Me.frameGeometri.Controls.Add(Me.Frame5)
        Me.frameGeometri.Controls.Add(Me.Frame3)
        Me.frameGeometri.Controls.Add(Me.Frame4)
        Me.frameGeometri.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameGeometri.Location = New System.Drawing.Point(8, 8)
        Me.frameGeometri.Name = "frameGeometri"
        Me.frameGeometri.Size = New System.Drawing.Size(203, 268)
        Me.frameGeometri.TabIndex = 1
        Me.frameGeometri.TabStop = False
        Me.frameGeometri.Text = "Geometri [m]"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.edtd)
        Me.Frame7.Controls.Add(Me.edtLengd)
        Me.Frame7.Controls.Add(Me.Label18)
        Me.Frame7.Controls.Add(Me.Label15)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(8, 208)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(187, 50)
        Me.Frame7.TabIndex = 3
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Grundläggning"
        '
        'edtd
        '
        Me.edtd.BackColor = System.Drawing.SystemColors.Window
        Me.edtd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtd.Location = New System.Drawing.Point(121, 24)
        Me.edtd.Name = "edtd"
        Me.edtd.Size = New System.Drawing.Size(41, 20)
        Me.edtd.TabIndex = 9
        Me.edtd.Text = "Text1"
        Me.edtd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtLengd
        '
        Me.edtLengd.BackColor = System.Drawing.SystemColors.Window
        Me.edtLengd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtLengd.Location = New System.Drawing.Point(40, 24)
        Me.edtLengd.Name = "edtLengd"
        Me.edtLengd.Size = New System.Drawing.Size(41, 20)
        Me.edtLengd.TabIndex = 8
        Me.edtLengd.Text = "Text1"
        Me.edtLengd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(97, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "d"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 27)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(13, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "L"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.edth)
        Me.Frame5.Controls.Add(Me.edtb)
        Me.Frame5.Controls.Add(Me.Label1)
        Me.Frame5.Controls.Add(Me.Label11)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 16)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(187, 50)
        Me.Frame5.TabIndex = 0
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Huvudmått"
        '
        'edth
        '
        Me.edth.BackColor = System.Drawing.SystemColors.Window
        Me.edth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edth.Location = New System.Drawing.Point(40, 21)
        Me.edth.Name = "edth"
        Me.edth.Size = New System.Drawing.Size(41, 20)
        Me.edth.TabIndex = 1
        Me.edth.Text = "Text9"
        Me.edth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtb
        '
        Me.edtb.BackColor = System.Drawing.SystemColors.Window
        Me.edtb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtb.Location = New System.Drawing.Point(121, 21)
        Me.edtb.Name = "edtb"
        Me.edtb.Size = New System.Drawing.Size(41, 20)
        Me.edtb.TabIndex = 2
        Me.edtb.Text = "Text1"
        Me.edtb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "h"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(97, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "b"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.edtt_mur_uk)
        Me.Frame3.Controls.Add(Me.edtt_mur_ok)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label6)
        Me.Frame3.Controls.Add(Me.Label10)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 72)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(187, 50)
        Me.Frame3.TabIndex = 1
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Mur "
        '
        'edtt_mur_uk
        '
        Me.edtt_mur_uk.BackColor = System.Drawing.SystemColors.Window
        Me.edtt_mur_uk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtt_mur_uk.Location = New System.Drawing.Point(121, 21)
        Me.edtt_mur_uk.Name = "edtt_mur_uk"
        Me.edtt_mur_uk.Size = New System.Drawing.Size(41, 20)
        Me.edtt_mur_uk.TabIndex = 4
        Me.edtt_mur_uk.Text = "Text4"
        Me.edtt_mur_uk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtt_mur_ok
        '
        Me.edtt_mur_ok.BackColor = System.Drawing.SystemColors.Window
        Me.edtt_mur_ok.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtt_mur_ok.Location = New System.Drawing.Point(40, 21)
        Me.edtt_mur_ok.Name = "edtt_mur_ok"
        Me.edtt_mur_ok.Size = New System.Drawing.Size(41, 20)
        Me.edtt_mur_ok.TabIndex = 3
        Me.edtt_mur_ok.Text = "Text4"
        Me.edtt_mur_ok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(73, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 17)
        Me.Label4.TabIndex = 37
        Me.Label4.Text = "t mur ök"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(73, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(50, 17)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "t mur uk"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "t ök"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(97, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(25, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "t uk"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.edtt_bpl_hk)
        Me.Frame4.Controls.Add(Me.edtb_tass)
        Me.Frame4.Controls.Add(Me.edtt_bpl_vk)
        Me.Frame4.Controls.Add(Me.Label3)
        Me.Frame4.Controls.Add(Me.Label12)
        Me.Frame4.Controls.Add(Me.Label13)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 128)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(187, 74)
        Me.Frame4.TabIndex = 2
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Bottenplatta"
        '
        'edtt_bpl_hk
        '
        Me.edtt_bpl_hk.BackColor = System.Drawing.SystemColors.Window
        Me.edtt_bpl_hk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtt_bpl_hk.Location = New System.Drawing.Point(121, 48)
        Me.edtt_bpl_hk.Name = "edtt_bpl_hk"
        Me.edtt_bpl_hk.Size = New System.Drawing.Size(41, 20)
        Me.edtt_bpl_hk.TabIndex = 7
        Me.edtt_bpl_hk.Text = "Text1"
        Me.edtt_bpl_hk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtb_tass
        '
        Me.edtb_tass.BackColor = System.Drawing.SystemColors.Window
        Me.edtb_tass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtb_tass.Location = New System.Drawing.Point(40, 21)
        Me.edtb_tass.Name = "edtb_tass"
        Me.edtb_tass.Size = New System.Drawing.Size(41, 20)
        Me.edtb_tass.TabIndex = 5
        Me.edtb_tass.Text = "Text3"
        Me.edtb_tass.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtt_bpl_vk
        '
        Me.edtt_bpl_vk.BackColor = System.Drawing.SystemColors.Window
        Me.edtt_bpl_vk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtt_bpl_vk.Location = New System.Drawing.Point(121, 21)
        Me.edtt_bpl_vk.Name = "edtt_bpl_vk"
        Me.edtt_bpl_vk.Size = New System.Drawing.Size(41, 20)
        Me.edtt_bpl_vk.TabIndex = 6
        Me.edtt_bpl_vk.Text = "Text2"
        Me.edtt_bpl_vk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(97, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "t hk"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "b tass"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(97, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 13)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "t vk"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.edtYc)
        Me.Frame9.Controls.Add(Me.Frame1)
        Me.Frame9.Controls.Add(Me.Label22)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(218, 136)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(244, 90)
        Me.Frame9.TabIndex = 3
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Tunghet [kN/m³]"
        '
        'edtYc
        '
        Me.edtYc.BackColor = System.Drawing.SystemColors.Window
        Me.edtYc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYc.Location = New System.Drawing.Point(186, 24)
        Me.edtYc.Name = "edtYc"
        Me.edtYc.Size = New System.Drawing.Size(41, 20)
        Me.edtYc.TabIndex = 1
        Me.edtYc.Text = "Text24"
        Me.edtYc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtYfm)
        Me.Frame1.Controls.Add(Me.edtYf)
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.Controls.Add(Me.Label16)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 16)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(130, 66)
        Me.Frame1.TabIndex = 14
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Fyllning"
        '
        'edtYfm
        '
        Me.edtYfm.BackColor = System.Drawing.SystemColors.Window
        Me.edtYfm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYfm.Location = New System.Drawing.Point(82, 40)
        Me.edtYfm.Name = "edtYfm"
        Me.edtYfm.Size = New System.Drawing.Size(41, 20)
        Me.edtYfm.TabIndex = 15
        Me.edtYfm.Text = "Text21"
        Me.edtYfm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtYf
        '
        Me.edtYf.BackColor = System.Drawing.SystemColors.Window
        Me.edtYf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYf.Location = New System.Drawing.Point(82, 13)
        Me.edtYf.Name = "edtYf"
        Me.edtYf.Size = New System.Drawing.Size(41, 20)
        Me.edtYf.TabIndex = 14
        Me.edtYf.Text = "Text20"
        Me.edtYf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 43)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 13)
        Me.Label17.TabIndex = 1
        Me.Label17.Text = "under gvy"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 16)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 13)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "över gvy"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(144, 27)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 13)
        Me.Label22.TabIndex = 0
        Me.Label22.Text = "Betong"
        '
        'frameLaster
        '
        Me.frameLaster.BackColor = System.Drawing.SystemColors.Control
        Me.frameLaster.Controls.Add(Me.Label21)
        Me.frameLaster.Controls.Add(Me.edtQz)
        Me.frameLaster.Controls.Add(Me.Label20)
        Me.frameLaster.Controls.Add(Me.edtZgvy)
        Me.frameLaster.Controls.Add(Me.edtk0_jordtryck)
        Me.frameLaster.Controls.Add(Me.Frame2)
        Me.frameLaster.Controls.Add(Me.Label19)
        Me.frameLaster.Controls.Add(Me.Label7)
        Me.frameLaster.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameLaster.Location = New System.Drawing.Point(218, 8)
        Me.frameLaster.Name = "frameLaster"
        Me.frameLaster.Size = New System.Drawing.Size(244, 122)
        Me.frameLaster.TabIndex = 2
        Me.frameLaster.TabStop = False
        Me.frameLaster.Text = "Laster"
        '
        'edtZgvy
        '
        Me.edtZgvy.BackColor = System.Drawing.SystemColors.Window
        Me.edtZgvy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZgvy.Location = New System.Drawing.Point(183, 73)
        Me.edtZgvy.Name = "edtZgvy"
        Me.edtZgvy.Size = New System.Drawing.Size(44, 20)
        Me.edtZgvy.TabIndex = 2
        Me.edtZgvy.Text = "Text19"
        Me.edtZgvy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtk0_jordtryck
        '
        Me.edtk0_jordtryck.BackColor = System.Drawing.SystemColors.Window
        Me.edtk0_jordtryck.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtk0_jordtryck.Location = New System.Drawing.Point(40, 73)
        Me.edtk0_jordtryck.Name = "edtk0_jordtryck"
        Me.edtk0_jordtryck.Size = New System.Drawing.Size(41, 20)
        Me.edtk0_jordtryck.TabIndex = 1
        Me.edtk0_jordtryck.Text = "Text8"
        Me.edtk0_jordtryck.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.edtk0_overlast)
        Me.Frame2.Controls.Add(Me.edtqoverlast)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 16)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(228, 50)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Överlast"
        '
        'edtk0_overlast
        '
        Me.edtk0_overlast.BackColor = System.Drawing.SystemColors.Window
        Me.edtk0_overlast.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtk0_overlast.Location = New System.Drawing.Point(32, 21)
        Me.edtk0_overlast.Name = "edtk0_overlast"
        Me.edtk0_overlast.Size = New System.Drawing.Size(41, 20)
        Me.edtk0_overlast.TabIndex = 10
        Me.edtk0_overlast.Text = "Text7"
        Me.edtk0_overlast.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtqoverlast
        '
        Me.edtqoverlast.BackColor = System.Drawing.SystemColors.Window
        Me.edtqoverlast.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtqoverlast.Location = New System.Drawing.Point(112, 21)
        Me.edtqoverlast.Name = "edtqoverlast"
        Me.edtqoverlast.Size = New System.Drawing.Size(41, 20)
        Me.edtqoverlast.TabIndex = 11
        Me.edtqoverlast.Text = "Text6"
        Me.edtqoverlast.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(159, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "kN/m²"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(89, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "q"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(19, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "k0"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(87, 76)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(86, 13)
        Me.Label19.TabIndex = 38
        Me.Label19.Text = "Grundvattennivå"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(16, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 13)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "k0"
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(284, 298)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(90, 25)
        Me.btnBacka.TabIndex = 18
        Me.btnBacka.Text = "Cancel"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(380, 298)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(82, 25)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(16, 99)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(20, 13)
        Me.Label20.TabIndex = 39
        Me.Label20.Text = "Qz"
        '
        'edtQz
        '
        Me.edtQz.BackColor = System.Drawing.SystemColors.Window
        Me.edtQz.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtQz.Location = New System.Drawing.Point(41, 96)
        Me.edtQz.Name = "edtQz"
        Me.edtQz.Size = New System.Drawing.Size(41, 20)
        Me.edtQz.TabIndex = 3
        Me.edtQz.Text = "Text8"
        Me.edtQz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(87, 99)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(21, 13)
        Me.Label21.TabIndex = 41
        Me.Label21.Text = "kN"
        '
        'dlgGeometriLaster
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(469, 328)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.frameGeometri)
        Me.Controls.Add(Me.Frame9)
        Me.Controls.Add(Me.frameLaster)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGeometriLaster"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Geometri och laster"
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.frameGeometri.ResumeLayout(False)
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.frameLaster.ResumeLayout(False)
        Me.frameLaster.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents edtfi_dim As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents frameGeometri As System.Windows.Forms.GroupBox
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents edtd As System.Windows.Forms.TextBox
    Friend WithEvents edtLengd As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents edth As System.Windows.Forms.TextBox
    Friend WithEvents edtb As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents edtt_mur_uk As System.Windows.Forms.TextBox
    Friend WithEvents edtt_mur_ok As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents edtt_bpl_hk As System.Windows.Forms.TextBox
    Friend WithEvents edtb_tass As System.Windows.Forms.TextBox
    Friend WithEvents edtt_bpl_vk As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Frame9 As System.Windows.Forms.GroupBox
    Friend WithEvents edtYc As System.Windows.Forms.TextBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtYfm As System.Windows.Forms.TextBox
    Friend WithEvents edtYf As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents frameLaster As System.Windows.Forms.GroupBox
    Friend WithEvents edtZgvy As System.Windows.Forms.TextBox
    Friend WithEvents edtk0_jordtryck As System.Windows.Forms.TextBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents edtk0_overlast As System.Windows.Forms.TextBox
    Friend WithEvents edtqoverlast As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents edtQz As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents OKButton As Button
End Class
