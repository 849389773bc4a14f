Partial Class dlgPalData
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			cyraDex.frm.MeSetSize(Me)
			If Disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	Private components As System.ComponentModel.IContainer
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgPalData))
		Me.chkInsp = New System.Windows.Forms.CheckBox
		Me.Frame1 = New System.Windows.Forms.GroupBox
		Me.edtLfri = New System.Windows.Forms.TextBox
		Me.edtLengd = New System.Windows.Forms.TextBox
		Me.Label18 = New System.Windows.Forms.Label
		Me.Label6 = New System.Windows.Forms.Label
		Me.btnBacka = New System.Windows.Forms.Button
		Me.OKButton = New System.Windows.Forms.Button
		Me.btnNy = New System.Windows.Forms.Button
		Me.edtGmodul = New System.Windows.Forms.TextBox
		Me.edtEmodul = New System.Windows.Forms.TextBox
		Me.Frame4 = New System.Windows.Forms.GroupBox
		Me.rbtnGenerellt = New System.Windows.Forms.RadioButton
		Me.rbtnCirkular = New System.Windows.Forms.RadioButton
		Me.rbtnRektangular = New System.Windows.Forms.RadioButton
		Me.frameCirkular = New System.Windows.Forms.GroupBox
		Me.edtDiameter = New System.Windows.Forms.TextBox
		Me.Label9 = New System.Windows.Forms.Label
		Me.Label12 = New System.Windows.Forms.Label
		Me.frameGenerellt = New System.Windows.Forms.GroupBox
		Me.edtI = New System.Windows.Forms.TextBox
		Me.edtKv = New System.Windows.Forms.TextBox
		Me.edtArea = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label5 = New System.Windows.Forms.Label
		Me.Label13 = New System.Windows.Forms.Label
		Me.Label14 = New System.Windows.Forms.Label
		Me.Label15 = New System.Windows.Forms.Label
		Me.frameRektangular = New System.Windows.Forms.GroupBox
		Me.edtBx = New System.Windows.Forms.TextBox
		Me.edtBy = New System.Windows.Forms.TextBox
		Me.Label10 = New System.Windows.Forms.Label
		Me.Label7 = New System.Windows.Forms.Label
		Me.Label8 = New System.Windows.Forms.Label
		Me.Label11 = New System.Windows.Forms.Label
		Me.listPaltyper = New System.Windows.Forms.ListBox
		Me.Label17 = New System.Windows.Forms.Label
		Me.Label16 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.btnDelete = New System.Windows.Forms.Button
		Me.Frame3 = New System.Windows.Forms.GroupBox
		Me.frameBeddmodul = New System.Windows.Forms.GroupBox
		Me.edtbaddmodul = New System.Windows.Forms.TextBox
		Me.Label19 = New System.Windows.Forms.Label
		Me.rbtnInget = New System.Windows.Forms.RadioButton
		Me.rbtnKohesionsjord = New System.Windows.Forms.RadioButton
		Me.rbtnFriktionsjord = New System.Windows.Forms.RadioButton
		Me.frametillvaxtfaktor = New System.Windows.Forms.GroupBox
		Me.cmdTiilvaxtfaktor = New System.Windows.Forms.Button
		Me.edtnh = New System.Windows.Forms.TextBox
		Me.Label20 = New System.Windows.Forms.Label
		Me.Frame1.SuspendLayout()
		Me.Frame4.SuspendLayout()
		Me.frameCirkular.SuspendLayout()
		Me.frameGenerellt.SuspendLayout()
		Me.frameRektangular.SuspendLayout()
		Me.Frame3.SuspendLayout()
		Me.frameBeddmodul.SuspendLayout()
		Me.frametillvaxtfaktor.SuspendLayout()
		Me.SuspendLayout()
		'
		'chkInsp
		'
		Me.chkInsp.AutoSize = True
		Me.chkInsp.BackColor = System.Drawing.SystemColors.Control
		Me.chkInsp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.chkInsp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chkInsp.Location = New System.Drawing.Point(181, 8)
		Me.chkInsp.Name = "chkInsp"
		Me.chkInsp.Size = New System.Drawing.Size(64, 17)
		Me.chkInsp.TabIndex = 2
		Me.chkInsp.Text = "Inspänd"
		Me.chkInsp.UseVisualStyleBackColor = True
		'
		'Frame1
		'
		Me.Frame1.BackColor = System.Drawing.SystemColors.Control
		Me.Frame1.Controls.Add(Me.edtLfri)
		Me.Frame1.Controls.Add(Me.edtLengd)
		Me.Frame1.Controls.Add(Me.Label18)
		Me.Frame1.Controls.Add(Me.Label6)
		Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame1.Name = "Frame1"
		Me.Frame1.Location = New System.Drawing.Point(181, 83)
		Me.Frame1.Size = New System.Drawing.Size(130, 79)
		Me.Frame1.TabIndex = 5
		Me.Frame1.TabStop = False
		Me.Frame1.Text = "Pållängd [m]"
		'
		'edtLfri
		'
		Me.edtLfri.BackColor = System.Drawing.SystemColors.Window
		Me.edtLfri.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtLfri.Location = New System.Drawing.Point(65, 45)
		Me.edtLfri.Name = "edtLfri"
		Me.edtLfri.Size = New System.Drawing.Size(41, 20)
		Me.edtLfri.TabIndex = 6
		Me.edtLfri.Text = "Text1"
		Me.edtLfri.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtLengd
		'
		Me.edtLengd.BackColor = System.Drawing.SystemColors.Window
		Me.edtLengd.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtLengd.Location = New System.Drawing.Point(65, 19)
		Me.edtLengd.Name = "edtLengd"
		Me.edtLengd.Size = New System.Drawing.Size(41, 20)
		Me.edtLengd.TabIndex = 5
		Me.edtLengd.Text = "Text9"
		Me.edtLengd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label18
		'
		Me.Label18.AutoSize = True
		Me.Label18.BackColor = System.Drawing.SystemColors.Control
		Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label18.Location = New System.Drawing.Point(8, 48)
		Me.Label18.Name = "Label18"
		Me.Label18.Size = New System.Drawing.Size(18, 13)
		Me.Label18.TabIndex = 38
		Me.Label18.Text = "Fri"
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.BackColor = System.Drawing.SystemColors.Control
		Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label6.Location = New System.Drawing.Point(8, 22)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(31, 13)
		Me.Label6.TabIndex = 37
		Me.Label6.Text = "Total"
		'
		'btnBacka
		'
		Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
		Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnBacka.Location = New System.Drawing.Point(374, 279)
		Me.btnBacka.Name = "btnBacka"
		Me.btnBacka.Size = New System.Drawing.Size(84, 24)
		Me.btnBacka.TabIndex = 17
		Me.btnBacka.Text = "< &Föregående"
		Me.btnBacka.UseVisualStyleBackColor = True
		'
		'OKButton
		'
		Me.OKButton.BackColor = System.Drawing.SystemColors.Control
		Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
		Me.OKButton.Location = New System.Drawing.Point(464, 278)
		Me.OKButton.Name = "OKButton"
		Me.OKButton.Size = New System.Drawing.Size(84, 24)
		Me.OKButton.TabIndex = 0
		Me.OKButton.Text = "&Nästa >"
		Me.OKButton.UseVisualStyleBackColor = True
		'
		'btnNy
		'
		Me.btnNy.BackColor = System.Drawing.SystemColors.Control
		Me.btnNy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnNy.Location = New System.Drawing.Point(100, 273)
		Me.btnNy.Name = "btnNy"
		Me.btnNy.Size = New System.Drawing.Size(75, 24)
		Me.btnNy.TabIndex = 16
		Me.btnNy.Text = "&Ny"
		Me.btnNy.UseVisualStyleBackColor = True
		'
		'edtGmodul
		'
		Me.edtGmodul.BackColor = System.Drawing.SystemColors.Window
		Me.edtGmodul.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtGmodul.Location = New System.Drawing.Point(243, 57)
		Me.edtGmodul.Name = "edtGmodul"
		Me.edtGmodul.Size = New System.Drawing.Size(33, 20)
		Me.edtGmodul.TabIndex = 4
		Me.edtGmodul.Text = "Text8"
		Me.edtGmodul.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtEmodul
		'
		Me.edtEmodul.BackColor = System.Drawing.SystemColors.Window
		Me.edtEmodul.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtEmodul.Location = New System.Drawing.Point(243, 31)
		Me.edtEmodul.Name = "edtEmodul"
		Me.edtEmodul.Size = New System.Drawing.Size(33, 20)
		Me.edtEmodul.TabIndex = 3
		Me.edtEmodul.Text = "Text7"
		Me.edtEmodul.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Frame4
		'
		Me.Frame4.BackColor = System.Drawing.SystemColors.Control
		Me.Frame4.Controls.Add(Me.rbtnGenerellt)
		Me.Frame4.Controls.Add(Me.rbtnCirkular)
		Me.Frame4.Controls.Add(Me.rbtnRektangular)
		Me.Frame4.Controls.Add(Me.frameCirkular)
		Me.Frame4.Controls.Add(Me.frameGenerellt)
		Me.Frame4.Controls.Add(Me.frameRektangular)
		Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame4.Name = "Frame4"
		Me.Frame4.Location = New System.Drawing.Point(316, 12)
		Me.Frame4.Size = New System.Drawing.Size(232, 152)
		Me.Frame4.TabIndex = 7
		Me.Frame4.TabStop = False
		Me.Frame4.Text = "Tvärsnitt"
		'
		'rbtnGenerellt
		'
		Me.rbtnGenerellt.AutoSize = True
		Me.rbtnGenerellt.BackColor = System.Drawing.SystemColors.Control
		Me.rbtnGenerellt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbtnGenerellt.Location = New System.Drawing.Point(159, 16)
		Me.rbtnGenerellt.Name = "rbtnGenerellt"
		Me.rbtnGenerellt.Size = New System.Drawing.Size(67, 17)
		Me.rbtnGenerellt.TabIndex = 9
		Me.rbtnGenerellt.Text = "Generellt"
		Me.rbtnGenerellt.UseVisualStyleBackColor = True
		'
		'rbtnCirkular
		'
		Me.rbtnCirkular.AutoSize = True
		Me.rbtnCirkular.BackColor = System.Drawing.SystemColors.Control
		Me.rbtnCirkular.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbtnCirkular.Location = New System.Drawing.Point(95, 16)
		Me.rbtnCirkular.Name = "rbtnCirkular"
		Me.rbtnCirkular.Size = New System.Drawing.Size(60, 17)
		Me.rbtnCirkular.TabIndex = 8
		Me.rbtnCirkular.Text = "Cirkulär"
		Me.rbtnCirkular.UseVisualStyleBackColor = True
		'
		'rbtnRektangular
		'
		Me.rbtnRektangular.AutoSize = True
		Me.rbtnRektangular.BackColor = System.Drawing.SystemColors.Control
		Me.rbtnRektangular.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbtnRektangular.Location = New System.Drawing.Point(8, 16)
		Me.rbtnRektangular.Name = "rbtnRektangular"
		Me.rbtnRektangular.Size = New System.Drawing.Size(83, 17)
		Me.rbtnRektangular.TabIndex = 7
		Me.rbtnRektangular.Text = "Rektangulär"
		Me.rbtnRektangular.UseVisualStyleBackColor = True
		'
		'frameCirkular
		'
		Me.frameCirkular.BackColor = System.Drawing.SystemColors.Control
		Me.frameCirkular.Controls.Add(Me.edtDiameter)
		Me.frameCirkular.Controls.Add(Me.Label9)
		Me.frameCirkular.Controls.Add(Me.Label12)
		Me.frameCirkular.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameCirkular.Name = "frameCirkular"
		Me.frameCirkular.Location = New System.Drawing.Point(14, 34)
		Me.frameCirkular.Size = New System.Drawing.Size(149, 50)
		Me.frameCirkular.TabIndex = 31
		Me.frameCirkular.TabStop = False
		'
		'edtDiameter
		'
		Me.edtDiameter.BackColor = System.Drawing.SystemColors.Window
		Me.edtDiameter.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtDiameter.Location = New System.Drawing.Point(66, 19)
		Me.edtDiameter.Name = "edtDiameter"
		Me.edtDiameter.Size = New System.Drawing.Size(41, 20)
		Me.edtDiameter.TabIndex = 17
		Me.edtDiameter.Text = "Text3"
		Me.edtDiameter.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label9
		'
		Me.Label9.AutoSize = True
		Me.Label9.BackColor = System.Drawing.SystemColors.Control
		Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label9.Location = New System.Drawing.Point(6, 22)
		Me.Label9.Name = "Label9"
		Me.Label9.Size = New System.Drawing.Size(49, 13)
		Me.Label9.TabIndex = 33
		Me.Label9.Text = "Diameter"
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.BackColor = System.Drawing.SystemColors.Control
		Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label12.Location = New System.Drawing.Point(113, 22)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(23, 13)
		Me.Label12.TabIndex = 32
		Me.Label12.Text = "mm"
		'
		'frameGenerellt
		'
		Me.frameGenerellt.BackColor = System.Drawing.SystemColors.Control
		Me.frameGenerellt.Controls.Add(Me.edtI)
		Me.frameGenerellt.Controls.Add(Me.edtKv)
		Me.frameGenerellt.Controls.Add(Me.edtArea)
		Me.frameGenerellt.Controls.Add(Me.Label3)
		Me.frameGenerellt.Controls.Add(Me.Label4)
		Me.frameGenerellt.Controls.Add(Me.Label5)
		Me.frameGenerellt.Controls.Add(Me.Label13)
		Me.frameGenerellt.Controls.Add(Me.Label14)
		Me.frameGenerellt.Controls.Add(Me.Label15)
		Me.frameGenerellt.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameGenerellt.Name = "frameGenerellt"
		Me.frameGenerellt.Location = New System.Drawing.Point(8, 39)
		Me.frameGenerellt.Size = New System.Drawing.Size(169, 102)
		Me.frameGenerellt.TabIndex = 13
		Me.frameGenerellt.TabStop = False
		'
		'edtI
		'
		Me.edtI.BackColor = System.Drawing.SystemColors.Window
		Me.edtI.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtI.Location = New System.Drawing.Point(36, 19)
		Me.edtI.Name = "edtI"
		Me.edtI.Size = New System.Drawing.Size(58, 20)
		Me.edtI.TabIndex = 10
		Me.edtI.Text = "Text4"
		Me.edtI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtKv
		'
		Me.edtKv.BackColor = System.Drawing.SystemColors.Window
		Me.edtKv.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtKv.Location = New System.Drawing.Point(36, 45)
		Me.edtKv.Name = "edtKv"
		Me.edtKv.Size = New System.Drawing.Size(58, 20)
		Me.edtKv.TabIndex = 11
		Me.edtKv.Text = "Text5"
		Me.edtKv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtArea
		'
		Me.edtArea.BackColor = System.Drawing.SystemColors.Window
		Me.edtArea.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtArea.Location = New System.Drawing.Point(36, 71)
		Me.edtArea.Name = "edtArea"
		Me.edtArea.Size = New System.Drawing.Size(58, 20)
		Me.edtArea.TabIndex = 12
		Me.edtArea.Text = "Text6"
		Me.edtArea.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label3
		'
		Me.Label3.BackColor = System.Drawing.SystemColors.Control
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(8, 22)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(86, 17)
		Me.Label3.TabIndex = 30
		Me.Label3.Text = "I"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.BackColor = System.Drawing.SystemColors.Control
		Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label4.Location = New System.Drawing.Point(8, 48)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(20, 13)
		Me.Label4.TabIndex = 29
		Me.Label4.Text = "Kv"
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.BackColor = System.Drawing.SystemColors.Control
		Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label5.Location = New System.Drawing.Point(8, 74)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(29, 13)
		Me.Label5.TabIndex = 28
		Me.Label5.Text = "Area"
		'
		'Label13
		'
		Me.Label13.AutoSize = True
		Me.Label13.BackColor = System.Drawing.SystemColors.Control
		Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label13.Location = New System.Drawing.Point(100, 22)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(60, 13)
		Me.Label13.TabIndex = 27
		Me.Label13.Text = "*10^4 mm4"
		'
		'Label14
		'
		Me.Label14.AutoSize = True
		Me.Label14.BackColor = System.Drawing.SystemColors.Control
		Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label14.Location = New System.Drawing.Point(100, 48)
		Me.Label14.Name = "Label14"
		Me.Label14.Size = New System.Drawing.Size(60, 13)
		Me.Label14.TabIndex = 26
		Me.Label14.Text = "*10^4 mm4"
		'
		'Label15
		'
		Me.Label15.AutoSize = True
		Me.Label15.BackColor = System.Drawing.SystemColors.Control
		Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label15.Location = New System.Drawing.Point(100, 74)
		Me.Label15.Name = "Label15"
		Me.Label15.Size = New System.Drawing.Size(26, 13)
		Me.Label15.TabIndex = 25
		Me.Label15.Text = "mm²"
		'
		'frameRektangular
		'
		Me.frameRektangular.BackColor = System.Drawing.SystemColors.Control
		Me.frameRektangular.Controls.Add(Me.edtBx)
		Me.frameRektangular.Controls.Add(Me.edtBy)
		Me.frameRektangular.Controls.Add(Me.Label10)
		Me.frameRektangular.Controls.Add(Me.Label7)
		Me.frameRektangular.Controls.Add(Me.Label8)
		Me.frameRektangular.Controls.Add(Me.Label11)
		Me.frameRektangular.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameRektangular.Name = "frameRektangular"
		Me.frameRektangular.Location = New System.Drawing.Point(6, 39)
		Me.frameRektangular.Size = New System.Drawing.Size(145, 78)
		Me.frameRektangular.TabIndex = 16
		Me.frameRektangular.TabStop = False
		'
		'edtBx
		'
		Me.edtBx.BackColor = System.Drawing.SystemColors.Window
		Me.edtBx.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtBx.Location = New System.Drawing.Point(65, 19)
		Me.edtBx.Name = "edtBx"
		Me.edtBx.Size = New System.Drawing.Size(41, 20)
		Me.edtBx.TabIndex = 14
		Me.edtBx.Text = "Text1"
		Me.edtBx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'edtBy
		'
		Me.edtBy.BackColor = System.Drawing.SystemColors.Window
		Me.edtBy.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtBy.Location = New System.Drawing.Point(65, 45)
		Me.edtBy.Name = "edtBy"
		Me.edtBy.Size = New System.Drawing.Size(41, 20)
		Me.edtBy.TabIndex = 15
		Me.edtBy.Text = "Text2"
		Me.edtBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label10
		'
		Me.Label10.BackColor = System.Drawing.SystemColors.Control
		Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label10.Location = New System.Drawing.Point(112, 22)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(27, 17)
		Me.Label10.TabIndex = 40
		Me.Label10.Text = "mm"
		'
		'Label7
		'
		Me.Label7.BackColor = System.Drawing.SystemColors.Control
		Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label7.Location = New System.Drawing.Point(12, 22)
		Me.Label7.Name = "Label7"
		Me.Label7.Size = New System.Drawing.Size(95, 17)
		Me.Label7.TabIndex = 39
		Me.Label7.Text = "Bx"
		'
		'Label8
		'
		Me.Label8.BackColor = System.Drawing.SystemColors.Control
		Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label8.Location = New System.Drawing.Point(12, 48)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(94, 17)
		Me.Label8.TabIndex = 23
		Me.Label8.Text = "By"
		'
		'Label11
		'
		Me.Label11.BackColor = System.Drawing.SystemColors.Control
		Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label11.Location = New System.Drawing.Point(112, 48)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(26, 17)
		Me.Label11.TabIndex = 22
		Me.Label11.Text = "mm"
		'
		'listPaltyper
		'
		Me.listPaltyper.BackColor = System.Drawing.SystemColors.Window
		Me.listPaltyper.ForeColor = System.Drawing.SystemColors.WindowText
		Me.listPaltyper.Location = New System.Drawing.Point(12, 12)
		Me.listPaltyper.Name = "listPaltyper"
		Me.listPaltyper.Size = New System.Drawing.Size(163, 251)
		Me.listPaltyper.TabIndex = 1
		'
		'Label17
		'
		Me.Label17.AutoSize = True
		Me.Label17.BackColor = System.Drawing.SystemColors.Control
		Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label17.Location = New System.Drawing.Point(282, 60)
		Me.Label17.Name = "Label17"
		Me.Label17.Size = New System.Drawing.Size(28, 13)
		Me.Label17.TabIndex = 35
		Me.Label17.Text = "GPa"
		'
		'Label16
		'
		Me.Label16.AutoSize = True
		Me.Label16.BackColor = System.Drawing.SystemColors.Control
		Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label16.Location = New System.Drawing.Point(282, 34)
		Me.Label16.Name = "Label16"
		Me.Label16.Size = New System.Drawing.Size(28, 13)
		Me.Label16.TabIndex = 34
		Me.Label16.Text = "GPa"
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.BackColor = System.Drawing.SystemColors.Control
		Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label2.Location = New System.Drawing.Point(181, 60)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(43, 13)
		Me.Label2.TabIndex = 19
		Me.Label2.Text = "Gmodul"
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(181, 34)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(42, 13)
		Me.Label1.TabIndex = 18
		Me.Label1.Text = "Emodul"
		'
		'btnDelete
		'
		Me.btnDelete.Location = New System.Drawing.Point(12, 274)
		Me.btnDelete.Name = "btnDelete"
		Me.btnDelete.Size = New System.Drawing.Size(75, 23)
		Me.btnDelete.TabIndex = 36
		Me.btnDelete.Text = "Ta bort"
		Me.btnDelete.UseVisualStyleBackColor = True
		'
		'Frame3
		'
		Me.Frame3.BackColor = System.Drawing.SystemColors.Control
		Me.Frame3.Controls.Add(Me.frameBeddmodul)
		Me.Frame3.Controls.Add(Me.rbtnInget)
		Me.Frame3.Controls.Add(Me.rbtnKohesionsjord)
		Me.Frame3.Controls.Add(Me.rbtnFriktionsjord)
		Me.Frame3.Controls.Add(Me.frametillvaxtfaktor)
		Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Frame3.Name = "Frame3"
		Me.Frame3.Location = New System.Drawing.Point(185, 170)
		Me.Frame3.Size = New System.Drawing.Size(363, 103)
		Me.Frame3.TabIndex = 37
		Me.Frame3.TabStop = False
		Me.Frame3.Text = "Sidomostånd"
		'
		'frameBeddmodul
		'
		Me.frameBeddmodul.BackColor = System.Drawing.SystemColors.Control
		Me.frameBeddmodul.Controls.Add(Me.edtbaddmodul)
		Me.frameBeddmodul.Controls.Add(Me.Label19)
		Me.frameBeddmodul.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frameBeddmodul.Name = "frameBeddmodul"
		Me.frameBeddmodul.Location = New System.Drawing.Point(152, 42)
		Me.frameBeddmodul.Size = New System.Drawing.Size(92, 51)
		Me.frameBeddmodul.TabIndex = 17
		Me.frameBeddmodul.TabStop = False
		Me.frameBeddmodul.Text = "Bäddmodul"
		'
		'edtbaddmodul
		'
		Me.edtbaddmodul.BackColor = System.Drawing.SystemColors.Window
		Me.edtbaddmodul.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtbaddmodul.Location = New System.Drawing.Point(6, 19)
		Me.edtbaddmodul.Name = "edtbaddmodul"
		Me.edtbaddmodul.Size = New System.Drawing.Size(50, 20)
		Me.edtbaddmodul.TabIndex = 18
		Me.edtbaddmodul.Text = "Text2"
		Me.edtbaddmodul.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label19
		'
		Me.Label19.AutoSize = True
		Me.Label19.BackColor = System.Drawing.SystemColors.Control
		Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label19.Location = New System.Drawing.Point(62, 22)
		Me.Label19.Name = "Label19"
		Me.Label19.Size = New System.Drawing.Size(26, 13)
		Me.Label19.TabIndex = 19
		Me.Label19.Text = "kPa"
		'
		'rbtnInget
		'
		Me.rbtnInget.AutoSize = True
		Me.rbtnInget.BackColor = System.Drawing.SystemColors.Control
		Me.rbtnInget.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbtnInget.Location = New System.Drawing.Point(194, 19)
		Me.rbtnInget.Name = "rbtnInget"
		Me.rbtnInget.Size = New System.Drawing.Size(49, 17)
		Me.rbtnInget.TabIndex = 13
		Me.rbtnInget.Text = "Inget"
		Me.rbtnInget.UseVisualStyleBackColor = True
		'
		'rbtnKohesionsjord
		'
		Me.rbtnKohesionsjord.AutoSize = True
		Me.rbtnKohesionsjord.BackColor = System.Drawing.SystemColors.Control
		Me.rbtnKohesionsjord.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbtnKohesionsjord.Location = New System.Drawing.Point(8, 19)
		Me.rbtnKohesionsjord.Name = "rbtnKohesionsjord"
		Me.rbtnKohesionsjord.Size = New System.Drawing.Size(91, 17)
		Me.rbtnKohesionsjord.TabIndex = 11
		Me.rbtnKohesionsjord.Text = "Kohesionsjord"
		Me.rbtnKohesionsjord.UseVisualStyleBackColor = True
		'
		'rbtnFriktionsjord
		'
		Me.rbtnFriktionsjord.AutoSize = True
		Me.rbtnFriktionsjord.BackColor = System.Drawing.SystemColors.Control
		Me.rbtnFriktionsjord.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rbtnFriktionsjord.Location = New System.Drawing.Point(108, 19)
		Me.rbtnFriktionsjord.Name = "rbtnFriktionsjord"
		Me.rbtnFriktionsjord.Size = New System.Drawing.Size(81, 17)
		Me.rbtnFriktionsjord.TabIndex = 12
		Me.rbtnFriktionsjord.Text = "Friktionsjord"
		Me.rbtnFriktionsjord.UseVisualStyleBackColor = True
		'
		'frametillvaxtfaktor
		'
		Me.frametillvaxtfaktor.BackColor = System.Drawing.SystemColors.Control
		Me.frametillvaxtfaktor.Controls.Add(Me.cmdTiilvaxtfaktor)
		Me.frametillvaxtfaktor.Controls.Add(Me.edtnh)
		Me.frametillvaxtfaktor.Controls.Add(Me.Label20)
		Me.frametillvaxtfaktor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frametillvaxtfaktor.Name = "frametillvaxtfaktor"
		Me.frametillvaxtfaktor.Location = New System.Drawing.Point(7, 42)
		Me.frametillvaxtfaktor.Size = New System.Drawing.Size(139, 51)
		Me.frametillvaxtfaktor.TabIndex = 14
		Me.frametillvaxtfaktor.TabStop = False
		Me.frametillvaxtfaktor.Text = "Tillväxtfaktor"
		'
		'cmdTiilvaxtfaktor
		'
		Me.cmdTiilvaxtfaktor.BackColor = System.Drawing.SystemColors.Control
		Me.cmdTiilvaxtfaktor.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdTiilvaxtfaktor.Location = New System.Drawing.Point(101, 19)
		Me.cmdTiilvaxtfaktor.Name = "cmdTiilvaxtfaktor"
		Me.cmdTiilvaxtfaktor.Size = New System.Drawing.Size(25, 20)
		Me.cmdTiilvaxtfaktor.TabIndex = 16
		Me.cmdTiilvaxtfaktor.Text = ">>"
		Me.cmdTiilvaxtfaktor.UseVisualStyleBackColor = True
		'
		'edtnh
		'
		Me.edtnh.BackColor = System.Drawing.SystemColors.Window
		Me.edtnh.ForeColor = System.Drawing.SystemColors.WindowText
		Me.edtnh.Location = New System.Drawing.Point(6, 19)
		Me.edtnh.Name = "edtnh"
		Me.edtnh.Size = New System.Drawing.Size(50, 20)
		Me.edtnh.TabIndex = 15
		Me.edtnh.Text = "Text1"
		Me.edtnh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label20
		'
		Me.Label20.AutoSize = True
		Me.Label20.BackColor = System.Drawing.SystemColors.Control
		Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label20.Location = New System.Drawing.Point(58, 22)
		Me.Label20.Name = "Label20"
		Me.Label20.Size = New System.Drawing.Size(40, 13)
		Me.Label20.TabIndex = 20
		Me.Label20.Text = "MN/m³"
		'
		'dlgPalData
		'
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.OKButton
		Me.ClientSize = New System.Drawing.Size(560, 314)
		Me.Controls.Add(Me.Frame3)
		Me.Controls.Add(Me.btnDelete)
		Me.Controls.Add(Me.chkInsp)
		Me.Controls.Add(Me.Frame1)
		Me.Controls.Add(Me.btnBacka)
		Me.Controls.Add(Me.OKButton)
		Me.Controls.Add(Me.btnNy)
		Me.Controls.Add(Me.edtGmodul)
		Me.Controls.Add(Me.edtEmodul)
		Me.Controls.Add(Me.Frame4)
		Me.Controls.Add(Me.listPaltyper)
		Me.Controls.Add(Me.Label17)
		Me.Controls.Add(Me.Label16)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.ForeColor = System.Drawing.SystemColors.ControlText
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dlgPalData"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Påltyper"
		Me.Frame1.ResumeLayout(False)
		Me.Frame1.PerformLayout()
		Me.Frame4.ResumeLayout(False)
		Me.Frame4.PerformLayout()
		Me.frameCirkular.ResumeLayout(False)
		Me.frameCirkular.PerformLayout()
		Me.frameGenerellt.ResumeLayout(False)
		Me.frameGenerellt.PerformLayout()
		Me.frameRektangular.ResumeLayout(False)
		Me.frameRektangular.PerformLayout()
		Me.Frame3.ResumeLayout(False)
		Me.Frame3.PerformLayout()
		Me.frameBeddmodul.ResumeLayout(False)
		Me.frameBeddmodul.PerformLayout()
		Me.frametillvaxtfaktor.ResumeLayout(False)
		Me.frametillvaxtfaktor.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents chkInsp As System.Windows.Forms.CheckBox
	Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
	Friend WithEvents edtLfri As System.Windows.Forms.TextBox
	Friend WithEvents edtLengd As System.Windows.Forms.TextBox
	Friend WithEvents Label18 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents btnBacka As System.Windows.Forms.Button
	Friend WithEvents OKButton As System.Windows.Forms.Button
	Friend WithEvents btnNy As System.Windows.Forms.Button
	Friend WithEvents edtGmodul As System.Windows.Forms.TextBox
	Friend WithEvents edtEmodul As System.Windows.Forms.TextBox
	Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
	Friend WithEvents rbtnCirkular As System.Windows.Forms.RadioButton
	Friend WithEvents rbtnRektangular As System.Windows.Forms.RadioButton
	Friend WithEvents rbtnGenerellt As System.Windows.Forms.RadioButton
	Friend WithEvents frameGenerellt As System.Windows.Forms.GroupBox
	Friend WithEvents edtI As System.Windows.Forms.TextBox
	Friend WithEvents edtKv As System.Windows.Forms.TextBox
	Friend WithEvents edtArea As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label14 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents frameRektangular As System.Windows.Forms.GroupBox
	Friend WithEvents edtBx As System.Windows.Forms.TextBox
	Friend WithEvents edtBy As System.Windows.Forms.TextBox
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents frameCirkular As System.Windows.Forms.GroupBox
	Friend WithEvents edtDiameter As System.Windows.Forms.TextBox
	Friend WithEvents Label9 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents listPaltyper As System.Windows.Forms.ListBox
	Friend WithEvents Label17 As System.Windows.Forms.Label
	Friend WithEvents Label16 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents btnDelete As System.Windows.Forms.Button
	Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
	Friend WithEvents frameBeddmodul As System.Windows.Forms.GroupBox
	Friend WithEvents edtbaddmodul As System.Windows.Forms.TextBox
	Friend WithEvents Label19 As System.Windows.Forms.Label
	Friend WithEvents rbtnInget As System.Windows.Forms.RadioButton
	Friend WithEvents rbtnKohesionsjord As System.Windows.Forms.RadioButton
	Friend WithEvents rbtnFriktionsjord As System.Windows.Forms.RadioButton
	Friend WithEvents frametillvaxtfaktor As System.Windows.Forms.GroupBox
	Friend WithEvents cmdTiilvaxtfaktor As System.Windows.Forms.Button
	Friend WithEvents edtnh As System.Windows.Forms.TextBox
	Friend WithEvents Label20 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
