<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgEc5Dim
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
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbMaterial As System.Windows.Forms.ComboBox
    Friend WithEvents edtBredd As System.Windows.Forms.TextBox
    Friend WithEvents edtHojd As System.Windows.Forms.TextBox
    Friend WithEvents btnMinskaHojd As System.Windows.Forms.Button
    Friend WithEvents btnOkaHojd As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents frameStagningsavstand As System.Windows.Forms.GroupBox
    Friend WithEvents edtL1Uk As System.Windows.Forms.TextBox
    Friend WithEvents edtL1Ok As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkStagadVeka As System.Windows.Forms.CheckBox
    Friend WithEvents btnReCalc As System.Windows.Forms.Button
    Friend WithEvents gridResultat As System.Windows.Forms.DataGridView
    Friend WithEvents btnBalkDimension As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents frameKnacklangd As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents edtLkz As System.Windows.Forms.TextBox
    Friend WithEvents edtLky As System.Windows.Forms.TextBox
    Friend WithEvents cmbKlimatklass As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkExponerad As System.Windows.Forms.CheckBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgEc5Dim))
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.cmbKlimatklass = New System.Windows.Forms.ComboBox()
        Me.btnBalkDimension = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbMaterial = New System.Windows.Forms.ComboBox()
        Me.edtBredd = New System.Windows.Forms.TextBox()
        Me.edtHojd = New System.Windows.Forms.TextBox()
        Me.btnMinskaHojd = New System.Windows.Forms.Button()
        Me.btnOkaHojd = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.frameStagningsavstand = New System.Windows.Forms.GroupBox()
        Me.edtL1Uk = New System.Windows.Forms.TextBox()
        Me.edtL1Ok = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkStagadVeka = New System.Windows.Forms.CheckBox()
        Me.btnReCalc = New System.Windows.Forms.Button()
        Me.gridResultat = New System.Windows.Forms.DataGridView()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.frameKnacklangd = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.edtLkz = New System.Windows.Forms.TextBox()
        Me.edtLky = New System.Windows.Forms.TextBox()
        Me.chkExponerad = New System.Windows.Forms.CheckBox()
        Me.Frame1.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.frameStagningsavstand.SuspendLayout()
        CType(Me.gridResultat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameKnacklangd.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkExponerad)
        Me.Frame1.Controls.Add(Me.cmbKlimatklass)
        Me.Frame1.Controls.Add(Me.btnBalkDimension)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.cmbMaterial)
        Me.Frame1.Controls.Add(Me.edtBredd)
        Me.Frame1.Controls.Add(Me.edtHojd)
        Me.Frame1.Controls.Add(Me.btnMinskaHojd)
        Me.Frame1.Controls.Add(Me.btnOkaHojd)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(229, 161)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Material"
        '
        'cmbKlimatklass
        '
        Me.cmbKlimatklass.BackColor = System.Drawing.SystemColors.Window
        Me.cmbKlimatklass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbKlimatklass.Location = New System.Drawing.Point(71, 21)
        Me.cmbKlimatklass.Name = "cmbKlimatklass"
        Me.cmbKlimatklass.Size = New System.Drawing.Size(139, 21)
        Me.cmbKlimatklass.TabIndex = 17
        Me.cmbKlimatklass.Text = "Combo1"
        '
        'btnBalkDimension
        '
        Me.btnBalkDimension.BackColor = System.Drawing.SystemColors.Control
        Me.btnBalkDimension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBalkDimension.Location = New System.Drawing.Point(121, 127)
        Me.btnBalkDimension.Name = "btnBalkDimension"
        Me.btnBalkDimension.Size = New System.Drawing.Size(36, 22)
        Me.btnBalkDimension.TabIndex = 19
        Me.btnBalkDimension.Text = ">>"
        Me.btnBalkDimension.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Klimatklass"
        '
        'cmbMaterial
        '
        Me.cmbMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMaterial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMaterial.Location = New System.Drawing.Point(71, 71)
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New System.Drawing.Size(139, 21)
        Me.cmbMaterial.TabIndex = 2
        Me.cmbMaterial.Text = "Combo2"
        '
        'edtBredd
        '
        Me.edtBredd.BackColor = System.Drawing.SystemColors.Window
        Me.edtBredd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBredd.Location = New System.Drawing.Point(71, 129)
        Me.edtBredd.Name = "edtBredd"
        Me.edtBredd.Size = New System.Drawing.Size(41, 20)
        Me.edtBredd.TabIndex = 6
        Me.edtBredd.Text = "Text2"
        Me.edtBredd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtHojd
        '
        Me.edtHojd.BackColor = System.Drawing.SystemColors.Window
        Me.edtHojd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtHojd.Location = New System.Drawing.Point(71, 103)
        Me.edtHojd.Name = "edtHojd"
        Me.edtHojd.Size = New System.Drawing.Size(41, 20)
        Me.edtHojd.TabIndex = 3
        Me.edtHojd.Text = "Text1"
        Me.edtHojd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnMinskaHojd
        '
        Me.btnMinskaHojd.BackColor = System.Drawing.SystemColors.Control
        Me.btnMinskaHojd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMinskaHojd.Location = New System.Drawing.Point(121, 101)
        Me.btnMinskaHojd.Name = "btnMinskaHojd"
        Me.btnMinskaHojd.Size = New System.Drawing.Size(36, 22)
        Me.btnMinskaHojd.TabIndex = 4
        Me.btnMinskaHojd.Text = "<"
        Me.btnMinskaHojd.UseVisualStyleBackColor = True
        '
        'btnOkaHojd
        '
        Me.btnOkaHojd.BackColor = System.Drawing.SystemColors.Control
        Me.btnOkaHojd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOkaHojd.Location = New System.Drawing.Point(163, 101)
        Me.btnOkaHojd.Name = "btnOkaHojd"
        Me.btnOkaHojd.Size = New System.Drawing.Size(36, 22)
        Me.btnOkaHojd.TabIndex = 5
        Me.btnOkaHojd.Text = ">"
        Me.btnOkaHojd.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 74)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Kvalite"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Bredd"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(3, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Höjd"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.frameStagningsavstand)
        Me.Frame3.Controls.Add(Me.chkStagadVeka)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(247, 12)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(156, 92)
        Me.Frame3.TabIndex = 7
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Stagning"
        '
        'frameStagningsavstand
        '
        Me.frameStagningsavstand.BackColor = System.Drawing.SystemColors.Control
        Me.frameStagningsavstand.Controls.Add(Me.edtL1Uk)
        Me.frameStagningsavstand.Controls.Add(Me.edtL1Ok)
        Me.frameStagningsavstand.Controls.Add(Me.Label2)
        Me.frameStagningsavstand.Controls.Add(Me.Label1)
        Me.frameStagningsavstand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameStagningsavstand.Location = New System.Drawing.Point(8, 40)
        Me.frameStagningsavstand.Name = "frameStagningsavstand"
        Me.frameStagningsavstand.Size = New System.Drawing.Size(139, 50)
        Me.frameStagningsavstand.TabIndex = 9
        Me.frameStagningsavstand.TabStop = False
        Me.frameStagningsavstand.Text = "Stagningsavstånd [m]"
        '
        'edtL1Uk
        '
        Me.edtL1Uk.BackColor = System.Drawing.SystemColors.Window
        Me.edtL1Uk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtL1Uk.Location = New System.Drawing.Point(89, 24)
        Me.edtL1Uk.Name = "edtL1Uk"
        Me.edtL1Uk.Size = New System.Drawing.Size(41, 20)
        Me.edtL1Uk.TabIndex = 11
        Me.edtL1Uk.Text = "Text2"
        Me.edtL1Uk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtL1Ok
        '
        Me.edtL1Ok.BackColor = System.Drawing.SystemColors.Window
        Me.edtL1Ok.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtL1Ok.Location = New System.Drawing.Point(24, 24)
        Me.edtL1Ok.Name = "edtL1Ok"
        Me.edtL1Ok.Size = New System.Drawing.Size(41, 20)
        Me.edtL1Ok.TabIndex = 10
        Me.edtL1Ok.Text = "Text1"
        Me.edtL1Ok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(71, 27)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "uk"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "ök"
        '
        'chkStagadVeka
        '
        Me.chkStagadVeka.AutoSize = True
        Me.chkStagadVeka.BackColor = System.Drawing.SystemColors.Control
        Me.chkStagadVeka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStagadVeka.Location = New System.Drawing.Point(8, 16)
        Me.chkStagadVeka.Name = "chkStagadVeka"
        Me.chkStagadVeka.Size = New System.Drawing.Size(141, 17)
        Me.chkStagadVeka.TabIndex = 8
        Me.chkStagadVeka.Text = "Stagad i veka riktningen"
        Me.chkStagadVeka.UseVisualStyleBackColor = True
        '
        'btnReCalc
        '
        Me.btnReCalc.BackColor = System.Drawing.SystemColors.Control
        Me.btnReCalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnReCalc.Location = New System.Drawing.Point(12, 341)
        Me.btnReCalc.Name = "btnReCalc"
        Me.btnReCalc.Size = New System.Drawing.Size(74, 25)
        Me.btnReCalc.TabIndex = 14
        Me.btnReCalc.Text = "&Räkna om"
        Me.btnReCalc.UseVisualStyleBackColor = True
        '
        'gridResultat
        '
        Me.gridResultat.AllowUserToAddRows = False
        Me.gridResultat.AllowUserToDeleteRows = False
        Me.gridResultat.Location = New System.Drawing.Point(12, 179)
        Me.gridResultat.Name = "gridResultat"
        Me.gridResultat.ReadOnly = True
        Me.gridResultat.Size = New System.Drawing.Size(391, 156)
        Me.gridResultat.TabIndex = 12
        Me.gridResultat.TabStop = False
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(224, 341)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(91, 25)
        Me.btnBacka.TabIndex = 15
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(321, 341)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(82, 25)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'frameKnacklangd
        '
        Me.frameKnacklangd.Controls.Add(Me.Label3)
        Me.frameKnacklangd.Controls.Add(Me.Label7)
        Me.frameKnacklangd.Controls.Add(Me.edtLkz)
        Me.frameKnacklangd.Controls.Add(Me.edtLky)
        Me.frameKnacklangd.Location = New System.Drawing.Point(247, 106)
        Me.frameKnacklangd.Name = "frameKnacklangd"
        Me.frameKnacklangd.Size = New System.Drawing.Size(156, 67)
        Me.frameKnacklangd.TabIndex = 16
        Me.frameKnacklangd.TabStop = False
        Me.frameKnacklangd.Text = "Knäcklängd [m]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(86, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(12, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "z"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(13, 23)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(12, 13)
        Me.Label7.TabIndex = 2
        Me.Label7.Text = "y"
        '
        'edtLkz
        '
        Me.edtLkz.Location = New System.Drawing.Point(104, 20)
        Me.edtLkz.Name = "edtLkz"
        Me.edtLkz.Size = New System.Drawing.Size(42, 20)
        Me.edtLkz.TabIndex = 10
        Me.edtLkz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtLky
        '
        Me.edtLky.Location = New System.Drawing.Point(31, 20)
        Me.edtLky.Name = "edtLky"
        Me.edtLky.Size = New System.Drawing.Size(42, 20)
        Me.edtLky.TabIndex = 9
        Me.edtLky.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkExponerad
        '
        Me.chkExponerad.AutoSize = True
        Me.chkExponerad.BackColor = System.Drawing.SystemColors.Control
        Me.chkExponerad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExponerad.Location = New System.Drawing.Point(6, 48)
        Me.chkExponerad.Name = "chkExponerad"
        Me.chkExponerad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkExponerad.Size = New System.Drawing.Size(77, 17)
        Me.chkExponerad.TabIndex = 20
        Me.chkExponerad.Text = "Exponerad"
        Me.chkExponerad.UseVisualStyleBackColor = True
        '
        'dlgEc5Dim
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(414, 374)
        Me.Controls.Add(Me.frameKnacklangd)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.btnReCalc)
        Me.Controls.Add(Me.gridResultat)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgEc5Dim"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Dimensionera"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.frameStagningsavstand.ResumeLayout(False)
        Me.frameStagningsavstand.PerformLayout()
        CType(Me.gridResultat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameKnacklangd.ResumeLayout(False)
        Me.frameKnacklangd.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
