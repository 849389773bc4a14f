<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlgBetong
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    Friend WithEvents frameBroNorm As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnNA_Norge As System.Windows.Forms.RadioButton
    Friend WithEvents chkFsvMax As System.Windows.Forms.CheckBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtfywd As System.Windows.Forms.TextBox
    Friend WithEvents rbtnEc2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnNA_Sverige As System.Windows.Forms.RadioButton
    Friend WithEvents cmbBtgKlass As System.Windows.Forms.ComboBox
    Friend WithEvents framePlassering As System.Windows.Forms.GroupBox
    Friend WithEvents edtDmax As System.Windows.Forms.TextBox
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents edtCmUk As System.Windows.Forms.TextBox
    Friend WithEvents edtCmOk As System.Windows.Forms.TextBox
    Friend WithEvents Enhet_10 As System.Windows.Forms.Label
    Friend WithEvents Enhet_6 As System.Windows.Forms.Label
    Friend WithEvents lblCmUk As System.Windows.Forms.Label
    Friend WithEvents lblCmOk As System.Windows.Forms.Label
    Friend WithEvents Enhet_5 As System.Windows.Forms.Label
    Friend WithEvents lblDmax As System.Windows.Forms.Label
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents grbHallfBtg As System.Windows.Forms.GroupBox
    Friend WithEvents edtecu As System.Windows.Forms.TextBox
    Friend WithEvents edtEck As System.Windows.Forms.TextBox
    Friend WithEvents edtfcck As System.Windows.Forms.TextBox
    Friend WithEvents edtfctk As System.Windows.Forms.TextBox
    Friend WithEvents Enhet_3 As System.Windows.Forms.Label
    Friend WithEvents Enhet_2 As System.Windows.Forms.Label
    Friend WithEvents Enhet_1 As System.Windows.Forms.Label
    Friend WithEvents Enhet_0 As System.Windows.Forms.Label
    Friend WithEvents lblecu As System.Windows.Forms.Label
    Friend WithEvents lblEck As System.Windows.Forms.Label
    Friend WithEvents lblfcck As System.Windows.Forms.Label
    Friend WithEvents lblfctk As System.Windows.Forms.Label
    Friend WithEvents frameArmering As System.Windows.Forms.GroupBox
    Friend WithEvents edtDiamByg As System.Windows.Forms.TextBox
    Friend WithEvents edtDiamUk As System.Windows.Forms.TextBox
    Friend WithEvents edtDiamOk As System.Windows.Forms.TextBox
    Friend WithEvents cmbArmBetByg As System.Windows.Forms.ComboBox
    Friend WithEvents cmbArmBetOk As System.Windows.Forms.ComboBox
    Friend WithEvents cmbArmBetUk As System.Windows.Forms.ComboBox
    Friend WithEvents lblByglar As System.Windows.Forms.Label
    Friend WithEvents lblUnderkant As System.Windows.Forms.Label
    Friend WithEvents lblOverkant As System.Windows.Forms.Label
    Friend WithEvents Enhet_9 As System.Windows.Forms.Label
    Friend WithEvents Enhet_8 As System.Windows.Forms.Label
    Friend WithEvents Enhet_7 As System.Windows.Forms.Label
    Friend WithEvents cmbDesignsituation As System.Windows.Forms.ComboBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents lblBtgKlass As System.Windows.Forms.Label
    Friend WithEvents buttonMiljo As System.Windows.Forms.Button
    Friend WithEvents lblSfakt As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        'Required by the Windows Form Designer
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgBetong))
        Me.frameBroNorm = New System.Windows.Forms.GroupBox()
        Me.rbtnNA_Norge = New System.Windows.Forms.RadioButton()
        Me.chkFsvMax = New System.Windows.Forms.CheckBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtfywd = New System.Windows.Forms.TextBox()
        Me.rbtnEc2 = New System.Windows.Forms.RadioButton()
        Me.rbtnNA_Sverige = New System.Windows.Forms.RadioButton()
        Me.cmbBtgKlass = New System.Windows.Forms.ComboBox()
        Me.framePlassering = New System.Windows.Forms.GroupBox()
        Me.edtDmax = New System.Windows.Forms.TextBox()
        Me.Enhet_5 = New System.Windows.Forms.Label()
        Me.lblDmax = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.buttonMiljo = New System.Windows.Forms.Button()
        Me.edtCmUk = New System.Windows.Forms.TextBox()
        Me.edtCmOk = New System.Windows.Forms.TextBox()
        Me.Enhet_10 = New System.Windows.Forms.Label()
        Me.Enhet_6 = New System.Windows.Forms.Label()
        Me.lblCmUk = New System.Windows.Forms.Label()
        Me.lblCmOk = New System.Windows.Forms.Label()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.grbHallfBtg = New System.Windows.Forms.GroupBox()
        Me.edtecu = New System.Windows.Forms.TextBox()
        Me.edtEck = New System.Windows.Forms.TextBox()
        Me.edtfcck = New System.Windows.Forms.TextBox()
        Me.edtfctk = New System.Windows.Forms.TextBox()
        Me.Enhet_3 = New System.Windows.Forms.Label()
        Me.Enhet_2 = New System.Windows.Forms.Label()
        Me.Enhet_1 = New System.Windows.Forms.Label()
        Me.Enhet_0 = New System.Windows.Forms.Label()
        Me.lblecu = New System.Windows.Forms.Label()
        Me.lblEck = New System.Windows.Forms.Label()
        Me.lblfcck = New System.Windows.Forms.Label()
        Me.lblfctk = New System.Windows.Forms.Label()
        Me.frameArmering = New System.Windows.Forms.GroupBox()
        Me.edtDiamByg = New System.Windows.Forms.TextBox()
        Me.edtDiamUk = New System.Windows.Forms.TextBox()
        Me.edtDiamOk = New System.Windows.Forms.TextBox()
        Me.cmbArmBetByg = New System.Windows.Forms.ComboBox()
        Me.cmbArmBetOk = New System.Windows.Forms.ComboBox()
        Me.cmbArmBetUk = New System.Windows.Forms.ComboBox()
        Me.lblByglar = New System.Windows.Forms.Label()
        Me.lblUnderkant = New System.Windows.Forms.Label()
        Me.lblOverkant = New System.Windows.Forms.Label()
        Me.Enhet_9 = New System.Windows.Forms.Label()
        Me.Enhet_8 = New System.Windows.Forms.Label()
        Me.Enhet_7 = New System.Windows.Forms.Label()
        Me.cmbDesignsituation = New System.Windows.Forms.ComboBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.lblBtgKlass = New System.Windows.Forms.Label()
        Me.lblSfakt = New System.Windows.Forms.Label()
        Me.frameBroNorm.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.framePlassering.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.grbHallfBtg.SuspendLayout()
        Me.frameArmering.SuspendLayout()
        Me.SuspendLayout()
        '
        'frameBroNorm
        '
        Me.frameBroNorm.BackColor = System.Drawing.SystemColors.Control
        Me.frameBroNorm.Controls.Add(Me.rbtnNA_Norge)
        Me.frameBroNorm.Controls.Add(Me.chkFsvMax)
        Me.frameBroNorm.Controls.Add(Me.Frame1)
        Me.frameBroNorm.Controls.Add(Me.rbtnEc2)
        Me.frameBroNorm.Controls.Add(Me.rbtnNA_Sverige)
        Me.frameBroNorm.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.frameBroNorm, "frameBroNorm")
        Me.frameBroNorm.Name = "frameBroNorm"
        Me.frameBroNorm.TabStop = False
        '
        'rbtnNA_Norge
        '
        resources.ApplyResources(Me.rbtnNA_Norge, "rbtnNA_Norge")
        Me.rbtnNA_Norge.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnNA_Norge.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnNA_Norge.Name = "rbtnNA_Norge"
        Me.rbtnNA_Norge.UseVisualStyleBackColor = True
        '
        'chkFsvMax
        '
        resources.ApplyResources(Me.chkFsvMax, "chkFsvMax")
        Me.chkFsvMax.BackColor = System.Drawing.SystemColors.Control
        Me.chkFsvMax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFsvMax.Name = "chkFsvMax"
        Me.chkFsvMax.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtfywd)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'edtfywd
        '
        Me.edtfywd.BackColor = System.Drawing.SystemColors.Window
        Me.edtfywd.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtfywd, "edtfywd")
        Me.edtfywd.Name = "edtfywd"
        '
        'rbtnEc2
        '
        resources.ApplyResources(Me.rbtnEc2, "rbtnEc2")
        Me.rbtnEc2.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnEc2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnEc2.Name = "rbtnEc2"
        Me.rbtnEc2.UseVisualStyleBackColor = True
        '
        'rbtnNA_Sverige
        '
        resources.ApplyResources(Me.rbtnNA_Sverige, "rbtnNA_Sverige")
        Me.rbtnNA_Sverige.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnNA_Sverige.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnNA_Sverige.Name = "rbtnNA_Sverige"
        Me.rbtnNA_Sverige.UseVisualStyleBackColor = True
        '
        'cmbBtgKlass
        '
        Me.cmbBtgKlass.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBtgKlass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBtgKlass.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbBtgKlass, "cmbBtgKlass")
        Me.cmbBtgKlass.Name = "cmbBtgKlass"
        '
        'framePlassering
        '
        Me.framePlassering.BackColor = System.Drawing.SystemColors.Control
        Me.framePlassering.Controls.Add(Me.edtDmax)
        Me.framePlassering.Controls.Add(Me.Enhet_5)
        Me.framePlassering.Controls.Add(Me.lblDmax)
        Me.framePlassering.Controls.Add(Me.Frame2)
        Me.framePlassering.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.framePlassering, "framePlassering")
        Me.framePlassering.Name = "framePlassering"
        Me.framePlassering.TabStop = False
        '
        'edtDmax
        '
        Me.edtDmax.BackColor = System.Drawing.SystemColors.Window
        Me.edtDmax.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtDmax, "edtDmax")
        Me.edtDmax.Name = "edtDmax"
        '
        'Enhet_5
        '
        resources.ApplyResources(Me.Enhet_5, "Enhet_5")
        Me.Enhet_5.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_5.Name = "Enhet_5"
        '
        'lblDmax
        '
        resources.ApplyResources(Me.lblDmax, "lblDmax")
        Me.lblDmax.BackColor = System.Drawing.SystemColors.Control
        Me.lblDmax.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblDmax.Name = "lblDmax"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.buttonMiljo)
        Me.Frame2.Controls.Add(Me.edtCmUk)
        Me.Frame2.Controls.Add(Me.edtCmOk)
        Me.Frame2.Controls.Add(Me.Enhet_10)
        Me.Frame2.Controls.Add(Me.Enhet_6)
        Me.Frame2.Controls.Add(Me.lblCmUk)
        Me.Frame2.Controls.Add(Me.lblCmOk)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame2, "Frame2")
        Me.Frame2.Name = "Frame2"
        Me.Frame2.TabStop = False
        '
        'buttonMiljo
        '
        Me.buttonMiljo.BackColor = System.Drawing.SystemColors.Control
        Me.buttonMiljo.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.buttonMiljo, "buttonMiljo")
        Me.buttonMiljo.Name = "buttonMiljo"
        Me.buttonMiljo.UseVisualStyleBackColor = True
        '
        'edtCmUk
        '
        Me.edtCmUk.BackColor = System.Drawing.SystemColors.Window
        Me.edtCmUk.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtCmUk, "edtCmUk")
        Me.edtCmUk.Name = "edtCmUk"
        '
        'edtCmOk
        '
        Me.edtCmOk.BackColor = System.Drawing.SystemColors.Window
        Me.edtCmOk.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtCmOk, "edtCmOk")
        Me.edtCmOk.Name = "edtCmOk"
        '
        'Enhet_10
        '
        resources.ApplyResources(Me.Enhet_10, "Enhet_10")
        Me.Enhet_10.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_10.Name = "Enhet_10"
        '
        'Enhet_6
        '
        resources.ApplyResources(Me.Enhet_6, "Enhet_6")
        Me.Enhet_6.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_6.Name = "Enhet_6"
        '
        'lblCmUk
        '
        resources.ApplyResources(Me.lblCmUk, "lblCmUk")
        Me.lblCmUk.BackColor = System.Drawing.SystemColors.Control
        Me.lblCmUk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCmUk.Name = "lblCmUk"
        '
        'lblCmOk
        '
        resources.ApplyResources(Me.lblCmOk, "lblCmOk")
        Me.lblCmOk.BackColor = System.Drawing.SystemColors.Control
        Me.lblCmOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblCmOk.Name = "lblCmOk"
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.btnBacka, "btnBacka")
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'grbHallfBtg
        '
        Me.grbHallfBtg.BackColor = System.Drawing.SystemColors.Control
        Me.grbHallfBtg.Controls.Add(Me.edtecu)
        Me.grbHallfBtg.Controls.Add(Me.edtEck)
        Me.grbHallfBtg.Controls.Add(Me.edtfcck)
        Me.grbHallfBtg.Controls.Add(Me.edtfctk)
        Me.grbHallfBtg.Controls.Add(Me.Enhet_3)
        Me.grbHallfBtg.Controls.Add(Me.Enhet_2)
        Me.grbHallfBtg.Controls.Add(Me.Enhet_1)
        Me.grbHallfBtg.Controls.Add(Me.Enhet_0)
        Me.grbHallfBtg.Controls.Add(Me.lblecu)
        Me.grbHallfBtg.Controls.Add(Me.lblEck)
        Me.grbHallfBtg.Controls.Add(Me.lblfcck)
        Me.grbHallfBtg.Controls.Add(Me.lblfctk)
        Me.grbHallfBtg.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.grbHallfBtg, "grbHallfBtg")
        Me.grbHallfBtg.Name = "grbHallfBtg"
        Me.grbHallfBtg.TabStop = False
        '
        'edtecu
        '
        Me.edtecu.BackColor = System.Drawing.SystemColors.Window
        Me.edtecu.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtecu, "edtecu")
        Me.edtecu.Name = "edtecu"
        '
        'edtEck
        '
        Me.edtEck.BackColor = System.Drawing.SystemColors.Window
        Me.edtEck.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtEck, "edtEck")
        Me.edtEck.Name = "edtEck"
        '
        'edtfcck
        '
        Me.edtfcck.BackColor = System.Drawing.SystemColors.Window
        Me.edtfcck.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtfcck, "edtfcck")
        Me.edtfcck.Name = "edtfcck"
        '
        'edtfctk
        '
        Me.edtfctk.BackColor = System.Drawing.SystemColors.Window
        Me.edtfctk.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtfctk, "edtfctk")
        Me.edtfctk.Name = "edtfctk"
        '
        'Enhet_3
        '
        resources.ApplyResources(Me.Enhet_3, "Enhet_3")
        Me.Enhet_3.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_3.Name = "Enhet_3"
        '
        'Enhet_2
        '
        resources.ApplyResources(Me.Enhet_2, "Enhet_2")
        Me.Enhet_2.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_2.Name = "Enhet_2"
        '
        'Enhet_1
        '
        resources.ApplyResources(Me.Enhet_1, "Enhet_1")
        Me.Enhet_1.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_1.Name = "Enhet_1"
        '
        'Enhet_0
        '
        resources.ApplyResources(Me.Enhet_0, "Enhet_0")
        Me.Enhet_0.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_0.Name = "Enhet_0"
        '
        'lblecu
        '
        resources.ApplyResources(Me.lblecu, "lblecu")
        Me.lblecu.BackColor = System.Drawing.SystemColors.Control
        Me.lblecu.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblecu.Name = "lblecu"
        '
        'lblEck
        '
        resources.ApplyResources(Me.lblEck, "lblEck")
        Me.lblEck.BackColor = System.Drawing.SystemColors.Control
        Me.lblEck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEck.Name = "lblEck"
        '
        'lblfcck
        '
        resources.ApplyResources(Me.lblfcck, "lblfcck")
        Me.lblfcck.BackColor = System.Drawing.SystemColors.Control
        Me.lblfcck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblfcck.Name = "lblfcck"
        '
        'lblfctk
        '
        resources.ApplyResources(Me.lblfctk, "lblfctk")
        Me.lblfctk.BackColor = System.Drawing.SystemColors.Control
        Me.lblfctk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblfctk.Name = "lblfctk"
        '
        'frameArmering
        '
        Me.frameArmering.BackColor = System.Drawing.SystemColors.Control
        Me.frameArmering.Controls.Add(Me.edtDiamByg)
        Me.frameArmering.Controls.Add(Me.edtDiamUk)
        Me.frameArmering.Controls.Add(Me.edtDiamOk)
        Me.frameArmering.Controls.Add(Me.cmbArmBetByg)
        Me.frameArmering.Controls.Add(Me.cmbArmBetOk)
        Me.frameArmering.Controls.Add(Me.cmbArmBetUk)
        Me.frameArmering.Controls.Add(Me.lblByglar)
        Me.frameArmering.Controls.Add(Me.lblUnderkant)
        Me.frameArmering.Controls.Add(Me.lblOverkant)
        Me.frameArmering.Controls.Add(Me.Enhet_9)
        Me.frameArmering.Controls.Add(Me.Enhet_8)
        Me.frameArmering.Controls.Add(Me.Enhet_7)
        Me.frameArmering.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.frameArmering, "frameArmering")
        Me.frameArmering.Name = "frameArmering"
        Me.frameArmering.TabStop = False
        '
        'edtDiamByg
        '
        Me.edtDiamByg.BackColor = System.Drawing.SystemColors.Window
        Me.edtDiamByg.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtDiamByg, "edtDiamByg")
        Me.edtDiamByg.Name = "edtDiamByg"
        '
        'edtDiamUk
        '
        Me.edtDiamUk.BackColor = System.Drawing.SystemColors.Window
        Me.edtDiamUk.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtDiamUk, "edtDiamUk")
        Me.edtDiamUk.Name = "edtDiamUk"
        '
        'edtDiamOk
        '
        Me.edtDiamOk.BackColor = System.Drawing.SystemColors.Window
        Me.edtDiamOk.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtDiamOk, "edtDiamOk")
        Me.edtDiamOk.Name = "edtDiamOk"
        '
        'cmbArmBetByg
        '
        Me.cmbArmBetByg.BackColor = System.Drawing.SystemColors.Window
        Me.cmbArmBetByg.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbArmBetByg.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbArmBetByg, "cmbArmBetByg")
        Me.cmbArmBetByg.Name = "cmbArmBetByg"
        '
        'cmbArmBetOk
        '
        Me.cmbArmBetOk.BackColor = System.Drawing.SystemColors.Window
        Me.cmbArmBetOk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbArmBetOk.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbArmBetOk, "cmbArmBetOk")
        Me.cmbArmBetOk.Name = "cmbArmBetOk"
        '
        'cmbArmBetUk
        '
        Me.cmbArmBetUk.BackColor = System.Drawing.SystemColors.Window
        Me.cmbArmBetUk.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbArmBetUk.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbArmBetUk, "cmbArmBetUk")
        Me.cmbArmBetUk.Name = "cmbArmBetUk"
        '
        'lblByglar
        '
        resources.ApplyResources(Me.lblByglar, "lblByglar")
        Me.lblByglar.BackColor = System.Drawing.SystemColors.Control
        Me.lblByglar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblByglar.Name = "lblByglar"
        '
        'lblUnderkant
        '
        resources.ApplyResources(Me.lblUnderkant, "lblUnderkant")
        Me.lblUnderkant.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnderkant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnderkant.Name = "lblUnderkant"
        '
        'lblOverkant
        '
        resources.ApplyResources(Me.lblOverkant, "lblOverkant")
        Me.lblOverkant.BackColor = System.Drawing.SystemColors.Control
        Me.lblOverkant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblOverkant.Name = "lblOverkant"
        '
        'Enhet_9
        '
        resources.ApplyResources(Me.Enhet_9, "Enhet_9")
        Me.Enhet_9.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_9.Name = "Enhet_9"
        '
        'Enhet_8
        '
        resources.ApplyResources(Me.Enhet_8, "Enhet_8")
        Me.Enhet_8.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_8.Name = "Enhet_8"
        '
        'Enhet_7
        '
        resources.ApplyResources(Me.Enhet_7, "Enhet_7")
        Me.Enhet_7.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_7.Name = "Enhet_7"
        '
        'cmbDesignsituation
        '
        Me.cmbDesignsituation.BackColor = System.Drawing.SystemColors.Window
        Me.cmbDesignsituation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDesignsituation.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbDesignsituation, "cmbDesignsituation")
        Me.cmbDesignsituation.Name = "cmbDesignsituation"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.OKButton, "OKButton")
        Me.OKButton.Name = "OKButton"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'lblBtgKlass
        '
        resources.ApplyResources(Me.lblBtgKlass, "lblBtgKlass")
        Me.lblBtgKlass.BackColor = System.Drawing.SystemColors.Control
        Me.lblBtgKlass.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblBtgKlass.Name = "lblBtgKlass"
        '
        'lblSfakt
        '
        resources.ApplyResources(Me.lblSfakt, "lblSfakt")
        Me.lblSfakt.BackColor = System.Drawing.SystemColors.Control
        Me.lblSfakt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSfakt.Name = "lblSfakt"
        '
        'dlgBetong
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.frameBroNorm)
        Me.Controls.Add(Me.cmbBtgKlass)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.grbHallfBtg)
        Me.Controls.Add(Me.frameArmering)
        Me.Controls.Add(Me.cmbDesignsituation)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.lblBtgKlass)
        Me.Controls.Add(Me.lblSfakt)
        Me.Controls.Add(Me.framePlassering)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgBetong"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.frameBroNorm.ResumeLayout(False)
        Me.frameBroNorm.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.framePlassering.ResumeLayout(False)
        Me.framePlassering.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.grbHallfBtg.ResumeLayout(False)
        Me.grbHallfBtg.PerformLayout()
        Me.frameArmering.ResumeLayout(False)
        Me.frameArmering.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
