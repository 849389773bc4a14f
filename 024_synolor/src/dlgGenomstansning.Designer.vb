<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGenomstansning
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents edtCmattRed As System.Windows.Forms.TextBox
    Friend WithEvents edtPlattjocklek As System.Windows.Forms.TextBox
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAnalys As System.Windows.Forms.CheckBox
    Friend WithEvents frameAnalys As System.Windows.Forms.GroupBox
    Friend WithEvents frameAntalJarn As System.Windows.Forms.GroupBox
    Friend WithEvents edtAntalJarnY As System.Windows.Forms.TextBox
    Friend WithEvents edtAntalJarnX As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents frameDelning As System.Windows.Forms.GroupBox
    Friend WithEvents edtDelningX As System.Windows.Forms.TextBox
    Friend WithEvents edtDelningY As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Frame9 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnDmaxY As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnDmaxX As System.Windows.Forms.RadioButton
    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents edtSMY As System.Windows.Forms.TextBox
    Friend WithEvents edtSMX As System.Windows.Forms.TextBox
    Friend WithEvents edtSQ As System.Windows.Forms.TextBox
    Friend WithEvents edtSV As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents frameKantAvst As System.Windows.Forms.GroupBox
    Friend WithEvents edtKantAvstY As System.Windows.Forms.TextBox
    Friend WithEvents edtKantAvstX As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents edtBY As System.Windows.Forms.TextBox
    Friend WithEvents edtBX As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnTypC As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnTypR As System.Windows.Forms.RadioButton
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnPlasseringK As System.Windows.Forms.RadioButton
    Friend WithEvents frameKant As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnKantY As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnKantX As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPlasseringH As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnPlasseringI As System.Windows.Forms.RadioButton
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtAlpha As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgGenomstansning))
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.edtCmattRed = New System.Windows.Forms.TextBox()
        Me.edtPlattjocklek = New System.Windows.Forms.TextBox()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.chkAnalys = New System.Windows.Forms.CheckBox()
        Me.frameAnalys = New System.Windows.Forms.GroupBox()
        Me.frameAntalJarn = New System.Windows.Forms.GroupBox()
        Me.edtAntalJarnY = New System.Windows.Forms.TextBox()
        Me.edtAntalJarnX = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.frameDelning = New System.Windows.Forms.GroupBox()
        Me.edtDelningX = New System.Windows.Forms.TextBox()
        Me.edtDelningY = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Frame9 = New System.Windows.Forms.GroupBox()
        Me.rbtnDmaxY = New System.Windows.Forms.RadioButton()
        Me.rbtnDmaxX = New System.Windows.Forms.RadioButton()
        Me.Frame6 = New System.Windows.Forms.GroupBox()
        Me.edtSMY = New System.Windows.Forms.TextBox()
        Me.edtSMX = New System.Windows.Forms.TextBox()
        Me.edtSQ = New System.Windows.Forms.TextBox()
        Me.edtSV = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.frameKantAvst = New System.Windows.Forms.GroupBox()
        Me.edtKantAvstY = New System.Windows.Forms.TextBox()
        Me.edtKantAvstX = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.edtBY = New System.Windows.Forms.TextBox()
        Me.edtBX = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.rbtnTypC = New System.Windows.Forms.RadioButton()
        Me.rbtnTypR = New System.Windows.Forms.RadioButton()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.rbtnPlasseringK = New System.Windows.Forms.RadioButton()
        Me.frameKant = New System.Windows.Forms.GroupBox()
        Me.rbtnKantY = New System.Windows.Forms.RadioButton()
        Me.rbtnKantX = New System.Windows.Forms.RadioButton()
        Me.rbtnPlasseringH = New System.Windows.Forms.RadioButton()
        Me.rbtnPlasseringI = New System.Windows.Forms.RadioButton()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.edtAlpha = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Frame7.SuspendLayout()
        Me.frameAnalys.SuspendLayout()
        Me.frameAntalJarn.SuspendLayout()
        Me.frameDelning.SuspendLayout()
        Me.Frame9.SuspendLayout()
        Me.Frame6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frameKantAvst.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.frameKant.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(297, 406)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 29
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'edtCmattRed
        '
        Me.edtCmattRed.BackColor = System.Drawing.SystemColors.Window
        Me.edtCmattRed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtCmattRed.Location = New System.Drawing.Point(160, 38)
        Me.edtCmattRed.Name = "edtCmattRed"
        Me.edtCmattRed.Size = New System.Drawing.Size(41, 20)
        Me.edtCmattRed.TabIndex = 2
        Me.edtCmattRed.Text = "Text10"
        Me.edtCmattRed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtPlattjocklek
        '
        Me.edtPlattjocklek.BackColor = System.Drawing.SystemColors.Window
        Me.edtPlattjocklek.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtPlattjocklek.Location = New System.Drawing.Point(160, 12)
        Me.edtPlattjocklek.Name = "edtPlattjocklek"
        Me.edtPlattjocklek.Size = New System.Drawing.Size(41, 20)
        Me.edtPlattjocklek.TabIndex = 1
        Me.edtPlattjocklek.Text = "Text9"
        Me.edtPlattjocklek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.GroupBox1)
        Me.Frame7.Controls.Add(Me.chkAnalys)
        Me.Frame7.Controls.Add(Me.frameAnalys)
        Me.Frame7.Controls.Add(Me.Frame9)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(9, 202)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(248, 195)
        Me.Frame7.TabIndex = 8
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Armering"
        '
        'chkAnalys
        '
        Me.chkAnalys.AutoSize = True
        Me.chkAnalys.BackColor = System.Drawing.SystemColors.Control
        Me.chkAnalys.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAnalys.Location = New System.Drawing.Point(8, 66)
        Me.chkAnalys.Name = "chkAnalys"
        Me.chkAnalys.Size = New System.Drawing.Size(57, 17)
        Me.chkAnalys.TabIndex = 10
        Me.chkAnalys.Text = "Analys"
        Me.chkAnalys.UseVisualStyleBackColor = True
        '
        'frameAnalys
        '
        Me.frameAnalys.BackColor = System.Drawing.SystemColors.Control
        Me.frameAnalys.Controls.Add(Me.frameAntalJarn)
        Me.frameAnalys.Controls.Add(Me.frameDelning)
        Me.frameAnalys.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameAnalys.Location = New System.Drawing.Point(8, 67)
        Me.frameAnalys.Name = "frameAnalys"
        Me.frameAnalys.Size = New System.Drawing.Size(234, 122)
        Me.frameAnalys.TabIndex = 11
        Me.frameAnalys.TabStop = False
        '
        'frameAntalJarn
        '
        Me.frameAntalJarn.BackColor = System.Drawing.SystemColors.Control
        Me.frameAntalJarn.Controls.Add(Me.edtAntalJarnY)
        Me.frameAntalJarn.Controls.Add(Me.edtAntalJarnX)
        Me.frameAntalJarn.Controls.Add(Me.Label14)
        Me.frameAntalJarn.Controls.Add(Me.Label11)
        Me.frameAntalJarn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameAntalJarn.Location = New System.Drawing.Point(8, 73)
        Me.frameAntalJarn.Name = "frameAntalJarn"
        Me.frameAntalJarn.Size = New System.Drawing.Size(203, 41)
        Me.frameAntalJarn.TabIndex = 13
        Me.frameAntalJarn.TabStop = False
        Me.frameAntalJarn.Text = "Antal järn [st]"
        '
        'edtAntalJarnY
        '
        Me.edtAntalJarnY.BackColor = System.Drawing.SystemColors.Window
        Me.edtAntalJarnY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAntalJarnY.Location = New System.Drawing.Point(152, 16)
        Me.edtAntalJarnY.Name = "edtAntalJarnY"
        Me.edtAntalJarnY.Size = New System.Drawing.Size(33, 20)
        Me.edtAntalJarnY.TabIndex = 15
        Me.edtAntalJarnY.Text = "Text2"
        Me.edtAntalJarnY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtAntalJarnX
        '
        Me.edtAntalJarnX.BackColor = System.Drawing.SystemColors.Window
        Me.edtAntalJarnX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAntalJarnX.Location = New System.Drawing.Point(49, 16)
        Me.edtAntalJarnX.Name = "edtAntalJarnX"
        Me.edtAntalJarnX.Size = New System.Drawing.Size(33, 20)
        Me.edtAntalJarnX.TabIndex = 14
        Me.edtAntalJarnX.Text = "Text1"
        Me.edtAntalJarnX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(113, 19)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(35, 13)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "y-riktn"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(10, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 50
        Me.Label11.Text = "x-riktn"
        '
        'frameDelning
        '
        Me.frameDelning.BackColor = System.Drawing.SystemColors.Control
        Me.frameDelning.Controls.Add(Me.edtDelningX)
        Me.frameDelning.Controls.Add(Me.edtDelningY)
        Me.frameDelning.Controls.Add(Me.Label8)
        Me.frameDelning.Controls.Add(Me.Label9)
        Me.frameDelning.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameDelning.Location = New System.Drawing.Point(8, 16)
        Me.frameDelning.Name = "frameDelning"
        Me.frameDelning.Size = New System.Drawing.Size(203, 50)
        Me.frameDelning.TabIndex = 11
        Me.frameDelning.TabStop = False
        Me.frameDelning.Text = "Mängd i överkant delning [mm]"
        '
        'edtDelningX
        '
        Me.edtDelningX.BackColor = System.Drawing.SystemColors.Window
        Me.edtDelningX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtDelningX.Location = New System.Drawing.Point(49, 21)
        Me.edtDelningX.Name = "edtDelningX"
        Me.edtDelningX.Size = New System.Drawing.Size(33, 20)
        Me.edtDelningX.TabIndex = 11
        Me.edtDelningX.Text = "Text7"
        Me.edtDelningX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtDelningY
        '
        Me.edtDelningY.BackColor = System.Drawing.SystemColors.Window
        Me.edtDelningY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtDelningY.Location = New System.Drawing.Point(152, 21)
        Me.edtDelningY.Name = "edtDelningY"
        Me.edtDelningY.Size = New System.Drawing.Size(33, 20)
        Me.edtDelningY.TabIndex = 12
        Me.edtDelningY.Text = "Text8"
        Me.edtDelningY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(10, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "x-riktn"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(113, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 13)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "y-riktn"
        '
        'Frame9
        '
        Me.Frame9.BackColor = System.Drawing.SystemColors.Control
        Me.Frame9.Controls.Add(Me.rbtnDmaxY)
        Me.Frame9.Controls.Add(Me.rbtnDmaxX)
        Me.Frame9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame9.Location = New System.Drawing.Point(8, 16)
        Me.Frame9.Name = "Frame9"
        Me.Frame9.Size = New System.Drawing.Size(136, 45)
        Me.Frame9.TabIndex = 8
        Me.Frame9.TabStop = False
        Me.Frame9.Text = "Huvudarmeringsriktning"
        '
        'rbtnDmaxY
        '
        Me.rbtnDmaxY.AutoSize = True
        Me.rbtnDmaxY.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnDmaxY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnDmaxY.Location = New System.Drawing.Point(67, 17)
        Me.rbtnDmaxY.Name = "rbtnDmaxY"
        Me.rbtnDmaxY.Size = New System.Drawing.Size(53, 17)
        Me.rbtnDmaxY.TabIndex = 9
        Me.rbtnDmaxY.Text = "y-riktn"
        Me.rbtnDmaxY.UseVisualStyleBackColor = True
        '
        'rbtnDmaxX
        '
        Me.rbtnDmaxX.AutoSize = True
        Me.rbtnDmaxX.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnDmaxX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnDmaxX.Location = New System.Drawing.Point(8, 17)
        Me.rbtnDmaxX.Name = "rbtnDmaxX"
        Me.rbtnDmaxX.Size = New System.Drawing.Size(53, 17)
        Me.rbtnDmaxX.TabIndex = 8
        Me.rbtnDmaxX.Text = "x-riktn"
        Me.rbtnDmaxX.UseVisualStyleBackColor = True
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.edtSMY)
        Me.Frame6.Controls.Add(Me.edtSMX)
        Me.Frame6.Controls.Add(Me.edtSQ)
        Me.Frame6.Controls.Add(Me.edtSV)
        Me.Frame6.Controls.Add(Me.Label18)
        Me.Frame6.Controls.Add(Me.Label17)
        Me.Frame6.Controls.Add(Me.Label16)
        Me.Frame6.Controls.Add(Me.Label15)
        Me.Frame6.Controls.Add(Me.Label7)
        Me.Frame6.Controls.Add(Me.Label6)
        Me.Frame6.Controls.Add(Me.Label5)
        Me.Frame6.Controls.Add(Me.Label4)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(8, 65)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(255, 131)
        Me.Frame6.TabIndex = 3
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Laster"
        '
        'edtSMY
        '
        Me.edtSMY.BackColor = System.Drawing.SystemColors.Window
        Me.edtSMY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtSMY.Location = New System.Drawing.Point(152, 97)
        Me.edtSMY.Name = "edtSMY"
        Me.edtSMY.Size = New System.Drawing.Size(50, 20)
        Me.edtSMY.TabIndex = 7
        Me.edtSMY.Text = "Text6"
        Me.edtSMY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtSMX
        '
        Me.edtSMX.BackColor = System.Drawing.SystemColors.Window
        Me.edtSMX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtSMX.Location = New System.Drawing.Point(152, 71)
        Me.edtSMX.Name = "edtSMX"
        Me.edtSMX.Size = New System.Drawing.Size(50, 20)
        Me.edtSMX.TabIndex = 6
        Me.edtSMX.Text = "Text5"
        Me.edtSMX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtSQ
        '
        Me.edtSQ.BackColor = System.Drawing.SystemColors.Window
        Me.edtSQ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtSQ.Location = New System.Drawing.Point(152, 45)
        Me.edtSQ.Name = "edtSQ"
        Me.edtSQ.Size = New System.Drawing.Size(50, 20)
        Me.edtSQ.TabIndex = 5
        Me.edtSQ.Text = "Text4"
        Me.edtSQ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtSV
        '
        Me.edtSV.BackColor = System.Drawing.SystemColors.Window
        Me.edtSV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtSV.Location = New System.Drawing.Point(152, 19)
        Me.edtSV.Name = "edtSV"
        Me.edtSV.Size = New System.Drawing.Size(50, 20)
        Me.edtSV.TabIndex = 4
        Me.edtSV.Text = "Text3"
        Me.edtSV.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(208, 100)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 13)
        Me.Label18.TabIndex = 55
        Me.Label18.Text = "kNm"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(208, 74)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(29, 13)
        Me.Label17.TabIndex = 54
        Me.Label17.Text = "kNm"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(208, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(37, 13)
        Me.Label16.TabIndex = 53
        Me.Label16.Text = "kN/m²"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(208, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(21, 13)
        Me.Label15.TabIndex = 52
        Me.Label15.Text = "kN"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 100)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Moment kring x-axeln, My"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(127, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Moment kring y-axeln, Mx"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 13)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Utbredd jämnt fördelad"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Pelar"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.frameKantAvst)
        Me.Frame1.Controls.Add(Me.Frame5)
        Me.Frame1.Controls.Add(Me.Frame2)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(263, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(211, 273)
        Me.Frame1.TabIndex = 16
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Pelare"
        '
        'frameKantAvst
        '
        Me.frameKantAvst.BackColor = System.Drawing.SystemColors.Control
        Me.frameKantAvst.Controls.Add(Me.edtKantAvstY)
        Me.frameKantAvst.Controls.Add(Me.edtKantAvstX)
        Me.frameKantAvst.Controls.Add(Me.Label13)
        Me.frameKantAvst.Controls.Add(Me.Label12)
        Me.frameKantAvst.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameKantAvst.Location = New System.Drawing.Point(6, 154)
        Me.frameKantAvst.Name = "frameKantAvst"
        Me.frameKantAvst.Size = New System.Drawing.Size(195, 50)
        Me.frameKantAvst.TabIndex = 24
        Me.frameKantAvst.TabStop = False
        Me.frameKantAvst.Text = "Kantavstånd [mm]"
        '
        'edtKantAvstY
        '
        Me.edtKantAvstY.BackColor = System.Drawing.SystemColors.Window
        Me.edtKantAvstY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtKantAvstY.Location = New System.Drawing.Point(147, 20)
        Me.edtKantAvstY.Name = "edtKantAvstY"
        Me.edtKantAvstY.Size = New System.Drawing.Size(33, 20)
        Me.edtKantAvstY.TabIndex = 25
        Me.edtKantAvstY.Text = "Text2"
        Me.edtKantAvstY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtKantAvstX
        '
        Me.edtKantAvstX.BackColor = System.Drawing.SystemColors.Window
        Me.edtKantAvstX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtKantAvstX.Location = New System.Drawing.Point(47, 20)
        Me.edtKantAvstX.Name = "edtKantAvstX"
        Me.edtKantAvstX.Size = New System.Drawing.Size(33, 20)
        Me.edtKantAvstX.TabIndex = 24
        Me.edtKantAvstX.Text = "Text1"
        Me.edtKantAvstX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(106, 23)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(35, 13)
        Me.Label13.TabIndex = 48
        Me.Label13.Text = "y-riktn"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 23)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 47
        Me.Label12.Text = "x-riktn"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.edtBY)
        Me.Frame5.Controls.Add(Me.edtBX)
        Me.Frame5.Controls.Add(Me.Label3)
        Me.Frame5.Controls.Add(Me.Label2)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(6, 210)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(195, 57)
        Me.Frame5.TabIndex = 26
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Dimension [mm]"
        '
        'edtBY
        '
        Me.edtBY.BackColor = System.Drawing.SystemColors.Window
        Me.edtBY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBY.Location = New System.Drawing.Point(147, 25)
        Me.edtBY.Name = "edtBY"
        Me.edtBY.Size = New System.Drawing.Size(33, 20)
        Me.edtBY.TabIndex = 28
        Me.edtBY.Text = "Text2"
        Me.edtBY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtBX
        '
        Me.edtBX.BackColor = System.Drawing.SystemColors.Window
        Me.edtBX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBX.Location = New System.Drawing.Point(49, 25)
        Me.edtBX.Name = "edtBX"
        Me.edtBX.Size = New System.Drawing.Size(33, 20)
        Me.edtBX.TabIndex = 27
        Me.edtBX.Text = "Text1"
        Me.edtBX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(106, 28)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 45
        Me.Label3.Text = "y-riktn"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "x-riktn"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.rbtnTypC)
        Me.Frame2.Controls.Add(Me.rbtnTypR)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(6, 19)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(195, 41)
        Me.Frame2.TabIndex = 16
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Typ"
        '
        'rbtnTypC
        '
        Me.rbtnTypC.AutoSize = True
        Me.rbtnTypC.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnTypC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnTypC.Location = New System.Drawing.Point(105, 16)
        Me.rbtnTypC.Name = "rbtnTypC"
        Me.rbtnTypC.Size = New System.Drawing.Size(60, 17)
        Me.rbtnTypC.TabIndex = 17
        Me.rbtnTypC.Text = "Cirkulär"
        Me.rbtnTypC.UseVisualStyleBackColor = True
        '
        'rbtnTypR
        '
        Me.rbtnTypR.AutoSize = True
        Me.rbtnTypR.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnTypR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnTypR.Location = New System.Drawing.Point(11, 16)
        Me.rbtnTypR.Name = "rbtnTypR"
        Me.rbtnTypR.Size = New System.Drawing.Size(83, 17)
        Me.rbtnTypR.TabIndex = 16
        Me.rbtnTypR.Text = "Rektangulär"
        Me.rbtnTypR.UseVisualStyleBackColor = True
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.rbtnPlasseringK)
        Me.Frame3.Controls.Add(Me.frameKant)
        Me.Frame3.Controls.Add(Me.rbtnPlasseringH)
        Me.Frame3.Controls.Add(Me.rbtnPlasseringI)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(6, 66)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(195, 82)
        Me.Frame3.TabIndex = 18
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Placering"
        '
        'rbtnPlasseringK
        '
        Me.rbtnPlasseringK.AutoSize = True
        Me.rbtnPlasseringK.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnPlasseringK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnPlasseringK.Location = New System.Drawing.Point(105, 18)
        Me.rbtnPlasseringK.Name = "rbtnPlasseringK"
        Me.rbtnPlasseringK.Size = New System.Drawing.Size(47, 17)
        Me.rbtnPlasseringK.TabIndex = 21
        Me.rbtnPlasseringK.Text = "Kant"
        Me.rbtnPlasseringK.UseVisualStyleBackColor = True
        '
        'frameKant
        '
        Me.frameKant.BackColor = System.Drawing.SystemColors.Control
        Me.frameKant.Controls.Add(Me.rbtnKantY)
        Me.frameKant.Controls.Add(Me.rbtnKantX)
        Me.frameKant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameKant.Location = New System.Drawing.Point(105, 24)
        Me.frameKant.Name = "frameKant"
        Me.frameKant.Size = New System.Drawing.Size(82, 49)
        Me.frameKant.TabIndex = 22
        Me.frameKant.TabStop = False
        '
        'rbtnKantY
        '
        Me.rbtnKantY.AutoSize = True
        Me.rbtnKantY.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnKantY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnKantY.Location = New System.Drawing.Point(43, 21)
        Me.rbtnKantY.Name = "rbtnKantY"
        Me.rbtnKantY.Size = New System.Drawing.Size(30, 17)
        Me.rbtnKantY.TabIndex = 23
        Me.rbtnKantY.Text = "y"
        Me.rbtnKantY.UseVisualStyleBackColor = True
        '
        'rbtnKantX
        '
        Me.rbtnKantX.AutoSize = True
        Me.rbtnKantX.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnKantX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnKantX.Location = New System.Drawing.Point(6, 21)
        Me.rbtnKantX.Name = "rbtnKantX"
        Me.rbtnKantX.Size = New System.Drawing.Size(30, 17)
        Me.rbtnKantX.TabIndex = 22
        Me.rbtnKantX.Text = "x"
        Me.rbtnKantX.UseVisualStyleBackColor = True
        '
        'rbtnPlasseringH
        '
        Me.rbtnPlasseringH.AutoSize = True
        Me.rbtnPlasseringH.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnPlasseringH.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnPlasseringH.Location = New System.Drawing.Point(57, 18)
        Me.rbtnPlasseringH.Name = "rbtnPlasseringH"
        Me.rbtnPlasseringH.Size = New System.Drawing.Size(48, 17)
        Me.rbtnPlasseringH.TabIndex = 20
        Me.rbtnPlasseringH.Text = "Hörn"
        Me.rbtnPlasseringH.UseVisualStyleBackColor = True
        '
        'rbtnPlasseringI
        '
        Me.rbtnPlasseringI.AutoSize = True
        Me.rbtnPlasseringI.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnPlasseringI.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnPlasseringI.Location = New System.Drawing.Point(11, 18)
        Me.rbtnPlasseringI.Name = "rbtnPlasseringI"
        Me.rbtnPlasseringI.Size = New System.Drawing.Size(49, 17)
        Me.rbtnPlasseringI.TabIndex = 19
        Me.rbtnPlasseringI.Text = "Inner"
        Me.rbtnPlasseringI.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(387, 406)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(207, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 13)
        Me.Label20.TabIndex = 57
        Me.Label20.Text = "mm"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(207, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 13)
        Me.Label19.TabIndex = 56
        Me.Label19.Text = "mm"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(14, 41)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 13)
        Me.Label10.TabIndex = 39
        Me.Label10.Text = "Reduktion av u1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(14, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Plattjocklek"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.edtAlpha)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(150, 16)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(92, 45)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Bygellutning"
        '
        'edtAlpha
        '
        Me.edtAlpha.BackColor = System.Drawing.SystemColors.Window
        Me.edtAlpha.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAlpha.Location = New System.Drawing.Point(26, 16)
        Me.edtAlpha.Name = "edtAlpha"
        Me.edtAlpha.Size = New System.Drawing.Size(33, 20)
        Me.edtAlpha.TabIndex = 45
        Me.edtAlpha.Text = "Text1"
        Me.edtAlpha.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(6, 19)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(14, 13)
        Me.Label21.TabIndex = 46
        Me.Label21.Text = "α"
        '
        'dlgGenomstansning
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(486, 442)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.edtCmattRed)
        Me.Controls.Add(Me.edtPlattjocklek)
        Me.Controls.Add(Me.Frame7)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGenomstansning"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Laster och geometri"
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.frameAnalys.ResumeLayout(False)
        Me.frameAntalJarn.ResumeLayout(False)
        Me.frameAntalJarn.PerformLayout()
        Me.frameDelning.ResumeLayout(False)
        Me.frameDelning.PerformLayout()
        Me.Frame9.ResumeLayout(False)
        Me.Frame9.PerformLayout()
        Me.Frame6.ResumeLayout(False)
        Me.Frame6.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.frameKantAvst.ResumeLayout(False)
        Me.frameKantAvst.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.frameKant.ResumeLayout(False)
        Me.frameKant.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
