<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGrunddata
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
        InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
    Friend WithEvents chkCalcEgvJordtryck As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlattstrimla As System.Windows.Forms.CheckBox
	Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
	Friend WithEvents edtEta As System.Windows.Forms.TextBox
	Friend WithEvents edtYrds As System.Windows.Forms.TextBox
	Friend WithEvents edtQursp As System.Windows.Forms.TextBox
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
	Friend WithEvents edtTbdmax As System.Windows.Forms.TextBox
	Friend WithEvents edtYrdg As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
	Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
	Friend WithEvents edtYrdj As System.Windows.Forms.TextBox
	Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
	Friend WithEvents edtKoapv As System.Windows.Forms.TextBox
	Friend WithEvents edtKoaph As System.Windows.Forms.TextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Frame9 As System.Windows.Forms.GroupBox
	Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
	Friend WithEvents edtYdmin As System.Windows.Forms.TextBox
	Friend WithEvents edtYmdmin As System.Windows.Forms.TextBox
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents edtYf As System.Windows.Forms.TextBox
	Friend WithEvents edtYfm As System.Windows.Forms.TextBox
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents edtYc As System.Windows.Forms.TextBox
	Friend WithEvents Label22 As System.Windows.Forms.Label
	Friend WithEvents Frame10 As System.Windows.Forms.GroupBox
	Friend WithEvents edtDmin As System.Windows.Forms.TextBox
	Friend WithEvents edtMrklut As System.Windows.Forms.TextBox
    Friend WithEvents edtZgvy As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
	Friend WithEvents Label28 As System.Windows.Forms.Label
	Friend WithEvents Label29 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgGrunddata))
        Me.chkCalcEgvJordtryck = New System.Windows.Forms.CheckBox()
        Me.chkPlattstrimla = New System.Windows.Forms.CheckBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.edtEta = New System.Windows.Forms.TextBox()
        Me.edtYrds = New System.Windows.Forms.TextBox()
        Me.edtQursp = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.edtTbdmax = New System.Windows.Forms.TextBox()
        Me.edtYrdg = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.edtYrdj = New System.Windows.Forms.TextBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.edtKoapv = New System.Windows.Forms.TextBox()
        Me.edtKoaph = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.edtYdmin = New System.Windows.Forms.TextBox()
        Me.edtYmdmin = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtYf = New System.Windows.Forms.TextBox()
        Me.edtYfm = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.edtYc = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Frame10 = New System.Windows.Forms.GroupBox()
        Me.edtDmin = New System.Windows.Forms.TextBox()
        Me.edtMrklut = New System.Windows.Forms.TextBox()
        Me.edtZgvy = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame10.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkCalcEgvJordtryck
        '
        Me.chkCalcEgvJordtryck.BackColor = System.Drawing.SystemColors.Control
        Me.chkCalcEgvJordtryck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCalcEgvJordtryck.Location = New System.Drawing.Point(12, 4)
        Me.chkCalcEgvJordtryck.Name = "chkCalcEgvJordtryck"
        Me.chkCalcEgvJordtryck.Size = New System.Drawing.Size(179, 33)
        Me.chkCalcEgvJordtryck.TabIndex = 1
        Me.chkCalcEgvJordtryck.Text = "Beräkna last av jord och betong"
        Me.chkCalcEgvJordtryck.UseVisualStyleBackColor = True
        '
        'chkPlattstrimla
        '
        Me.chkPlattstrimla.BackColor = System.Drawing.SystemColors.Control
        Me.chkPlattstrimla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlattstrimla.Location = New System.Drawing.Point(233, 12)
        Me.chkPlattstrimla.Name = "chkPlattstrimla"
        Me.chkPlattstrimla.Size = New System.Drawing.Size(106, 17)
        Me.chkPlattstrimla.TabIndex = 2
        Me.chkPlattstrimla.Text = "Långsträckt platta"
        Me.chkPlattstrimla.UseVisualStyleBackColor = True
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.edtEta)
        Me.Frame4.Controls.Add(Me.edtYrds)
        Me.Frame4.Controls.Add(Me.edtQursp)
        Me.Frame4.Controls.Add(Me.Label8)
        Me.Frame4.Controls.Add(Me.Label6)
        Me.Frame4.Controls.Add(Me.Label4)
        Me.Frame4.Controls.Add(Me.Label2)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(10, 254)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(217, 106)
        Me.Frame4.TabIndex = 5
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Sättning"
        '
        'edtEta
        '
        Me.edtEta.BackColor = System.Drawing.SystemColors.Window
        Me.edtEta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtEta.Location = New System.Drawing.Point(142, 78)
        Me.edtEta.Name = "edtEta"
        Me.edtEta.Size = New System.Drawing.Size(33, 20)
        Me.edtEta.TabIndex = 2
        Me.edtEta.Text = "Text3"
        Me.edtEta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtYrds
        '
        Me.edtYrds.BackColor = System.Drawing.SystemColors.Window
        Me.edtYrds.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYrds.Location = New System.Drawing.Point(142, 52)
        Me.edtYrds.Name = "edtYrds"
        Me.edtYrds.Size = New System.Drawing.Size(33, 20)
        Me.edtYrds.TabIndex = 1
        Me.edtYrds.Text = "Text2"
        Me.edtYrds.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtQursp
        '
        Me.edtQursp.BackColor = System.Drawing.SystemColors.Window
        Me.edtQursp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtQursp.Location = New System.Drawing.Point(142, 19)
        Me.edtQursp.Name = "edtQursp"
        Me.edtQursp.Size = New System.Drawing.Size(33, 20)
        Me.edtQursp.TabIndex = 0
        Me.edtQursp.Text = "Text1"
        Me.edtQursp.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(181, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 17)
        Me.Label8.TabIndex = 46
        Me.Label8.Text = "kPa"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 13)
        Me.Label6.TabIndex = 45
        Me.Label6.Text = "Faktor för provningsmetod"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(7, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Yrd"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 33)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Ursprungligt grundtryck på grundläggningsnivån"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.edtTbdmax)
        Me.Frame3.Controls.Add(Me.edtYrdg)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.Controls.Add(Me.Label11)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(233, 254)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(138, 75)
        Me.Frame3.TabIndex = 6
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Glidning"
        '
        'edtTbdmax
        '
        Me.edtTbdmax.BackColor = System.Drawing.SystemColors.Window
        Me.edtTbdmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtTbdmax.Location = New System.Drawing.Point(53, 19)
        Me.edtTbdmax.Name = "edtTbdmax"
        Me.edtTbdmax.Size = New System.Drawing.Size(41, 20)
        Me.edtTbdmax.TabIndex = 0
        Me.edtTbdmax.Text = "Text5"
        Me.edtTbdmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtYrdg
        '
        Me.edtYrdg.BackColor = System.Drawing.SystemColors.Window
        Me.edtYrdg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYrdg.Location = New System.Drawing.Point(53, 45)
        Me.edtYrdg.Name = "edtYrdg"
        Me.edtYrdg.Size = New System.Drawing.Size(41, 20)
        Me.edtYrdg.TabIndex = 1
        Me.edtYrdg.Text = "Text2"
        Me.edtYrdg.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Tbd,max"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(96, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 13)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "*Svd"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 39
        Me.Label5.Text = "Yrd"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(287, 369)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Nästa >"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(197, 369)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 7
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.edtYrdj)
        Me.Frame6.Controls.Add(Me.Frame5)
        Me.Frame6.Controls.Add(Me.Label1)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(10, 141)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(217, 108)
        Me.Frame6.TabIndex = 4
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Jordtrycksberäkning"
        '
        'edtYrdj
        '
        Me.edtYrdj.BackColor = System.Drawing.SystemColors.Window
        Me.edtYrdj.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYrdj.Location = New System.Drawing.Point(60, 75)
        Me.edtYrdj.Name = "edtYrdj"
        Me.edtYrdj.Size = New System.Drawing.Size(33, 20)
        Me.edtYrdj.TabIndex = 1
        Me.edtYrdj.Text = "Text1"
        Me.edtYrdj.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.edtKoapv)
        Me.Frame5.Controls.Add(Me.edtKoaph)
        Me.Frame5.Controls.Add(Me.Label9)
        Me.Frame5.Controls.Add(Me.Label7)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(10, 19)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(195, 50)
        Me.Frame5.TabIndex = 0
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Ko aktiv/passiv för resp kant"
        '
        'edtKoapv
        '
        Me.edtKoapv.BackColor = System.Drawing.SystemColors.Window
        Me.edtKoapv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtKoapv.Location = New System.Drawing.Point(50, 19)
        Me.edtKoapv.Name = "edtKoapv"
        Me.edtKoapv.Size = New System.Drawing.Size(41, 20)
        Me.edtKoapv.TabIndex = 0
        Me.edtKoapv.Text = "Text11"
        Me.edtKoapv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtKoaph
        '
        Me.edtKoaph.BackColor = System.Drawing.SystemColors.Window
        Me.edtKoaph.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtKoaph.Location = New System.Drawing.Point(144, 19)
        Me.edtKoaph.Name = "edtKoaph"
        Me.edtKoaph.Size = New System.Drawing.Size(41, 20)
        Me.edtKoaph.TabIndex = 1
        Me.edtKoaph.Text = "Text12"
        Me.edtKoaph.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(106, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 13)
        Me.Label9.TabIndex = 50
        Me.Label9.Text = "Höger"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 49
        Me.Label7.Text = "Vänster"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 78)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Yrd"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.Frame2)
        Me.Frame9.Controls.Add(Me.Frame1)
        Me.Frame9.Controls.Add(Me.edtYc)
        Me.Frame9.Controls.Add(Me.Label22)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(233, 35)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(138, 210)
        Me.Frame9.TabIndex = 3
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Tunghet [kN/m³]"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.edtYdmin)
        Me.Frame2.Controls.Add(Me.edtYmdmin)
        Me.Frame2.Controls.Add(Me.Label13)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 19)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(122, 76)
        Me.Frame2.TabIndex = 0
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Befintlig jord"
        '
        'edtYdmin
        '
        Me.edtYdmin.BackColor = System.Drawing.SystemColors.Window
        Me.edtYdmin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYdmin.Location = New System.Drawing.Point(65, 19)
        Me.edtYdmin.Name = "edtYdmin"
        Me.edtYdmin.Size = New System.Drawing.Size(33, 20)
        Me.edtYdmin.TabIndex = 1
        Me.edtYdmin.Text = "Text15"
        Me.edtYdmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtYmdmin
        '
        Me.edtYmdmin.BackColor = System.Drawing.SystemColors.Window
        Me.edtYmdmin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYmdmin.Location = New System.Drawing.Point(65, 45)
        Me.edtYmdmin.Name = "edtYmdmin"
        Me.edtYmdmin.Size = New System.Drawing.Size(33, 20)
        Me.edtYmdmin.TabIndex = 2
        Me.edtYmdmin.Text = "Text16"
        Me.edtYmdmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(9, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(48, 13)
        Me.Label13.TabIndex = 36
        Me.Label13.Text = "över gvy"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(9, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(54, 13)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "under gvy"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtYf)
        Me.Frame1.Controls.Add(Me.edtYfm)
        Me.Frame1.Controls.Add(Me.Label16)
        Me.Frame1.Controls.Add(Me.Label17)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 101)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(122, 73)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Fyllning"
        '
        'edtYf
        '
        Me.edtYf.BackColor = System.Drawing.SystemColors.Window
        Me.edtYf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYf.Location = New System.Drawing.Point(65, 19)
        Me.edtYf.Name = "edtYf"
        Me.edtYf.Size = New System.Drawing.Size(33, 20)
        Me.edtYf.TabIndex = 0
        Me.edtYf.Text = "Text20"
        Me.edtYf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtYfm
        '
        Me.edtYfm.BackColor = System.Drawing.SystemColors.Window
        Me.edtYfm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYfm.Location = New System.Drawing.Point(65, 45)
        Me.edtYfm.Name = "edtYfm"
        Me.edtYfm.Size = New System.Drawing.Size(33, 20)
        Me.edtYfm.TabIndex = 1
        Me.edtYfm.Text = "Text21"
        Me.edtYfm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(9, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(48, 13)
        Me.Label16.TabIndex = 33
        Me.Label16.Text = "över gvy"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(9, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(54, 13)
        Me.Label17.TabIndex = 32
        Me.Label17.Text = "under gvy"
        '
        'edtYc
        '
        Me.edtYc.BackColor = System.Drawing.SystemColors.Window
        Me.edtYc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYc.Location = New System.Drawing.Point(73, 180)
        Me.edtYc.Name = "edtYc"
        Me.edtYc.Size = New System.Drawing.Size(33, 20)
        Me.edtYc.TabIndex = 2
        Me.edtYc.Text = "Text24"
        Me.edtYc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(17, 183)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(41, 13)
        Me.Label22.TabIndex = 30
        Me.Label22.Text = "Betong"
        '
        'Frame10
        '
        Me.Frame10.BackColor = System.Drawing.SystemColors.Control
        Me.Frame10.Controls.Add(Me.edtDmin)
        Me.Frame10.Controls.Add(Me.edtMrklut)
        Me.Frame10.Controls.Add(Me.edtZgvy)
        Me.Frame10.Controls.Add(Me.Label18)
        Me.Frame10.Controls.Add(Me.Label19)
        Me.Frame10.Controls.Add(Me.Label15)
        Me.Frame10.Controls.Add(Me.Label27)
        Me.Frame10.Controls.Add(Me.Label28)
        Me.Frame10.Controls.Add(Me.Label29)
        Me.Frame10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame10.Location = New System.Drawing.Point(10, 35)
        Me.Frame10.Name = "Frame10"
        Me.Frame10.Size = New System.Drawing.Size(217, 108)
        Me.Frame10.TabIndex = 2
        Me.Frame10.TabStop = False
        '
        'edtDmin
        '
        Me.edtDmin.BackColor = System.Drawing.SystemColors.Window
        Me.edtDmin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtDmin.Location = New System.Drawing.Point(119, 19)
        Me.edtDmin.Name = "edtDmin"
        Me.edtDmin.Size = New System.Drawing.Size(41, 20)
        Me.edtDmin.TabIndex = 0
        Me.edtDmin.Text = "Text17"
        Me.edtDmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtMrklut
        '
        Me.edtMrklut.BackColor = System.Drawing.SystemColors.Window
        Me.edtMrklut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtMrklut.Location = New System.Drawing.Point(119, 45)
        Me.edtMrklut.Name = "edtMrklut"
        Me.edtMrklut.Size = New System.Drawing.Size(41, 20)
        Me.edtMrklut.TabIndex = 1
        Me.edtMrklut.Text = "Text18"
        Me.edtMrklut.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtZgvy
        '
        Me.edtZgvy.BackColor = System.Drawing.SystemColors.Window
        Me.edtZgvy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZgvy.Location = New System.Drawing.Point(118, 71)
        Me.edtZgvy.Name = "edtZgvy"
        Me.edtZgvy.Size = New System.Drawing.Size(41, 20)
        Me.edtZgvy.TabIndex = 2
        Me.edtZgvy.Text = "Text19"
        Me.edtZgvy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(8, 41)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(105, 32)
        Me.Label18.TabIndex = 28
        Me.Label18.Text = "Lutning på intillligande markyta"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(8, 74)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(86, 13)
        Me.Label19.TabIndex = 27
        Me.Label19.Text = "Grundvattennivå"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(101, 13)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "Grundläggningsdjup"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(166, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(15, 13)
        Me.Label27.TabIndex = 25
        Me.Label27.Text = "m"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(166, 74)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(15, 13)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "m"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(166, 48)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(37, 13)
        Me.Label29.TabIndex = 23
        Me.Label29.Text = "grader"
        '
        'dlgGrunddata
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(383, 405)
        Me.Controls.Add(Me.chkCalcEgvJordtryck)
        Me.Controls.Add(Me.chkPlattstrimla)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame9)
        Me.Controls.Add(Me.Frame10)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGrunddata"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Grunddata"
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame10.ResumeLayout(False)
        Me.Frame10.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
