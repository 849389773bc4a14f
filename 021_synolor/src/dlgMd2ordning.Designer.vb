<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgMd2ordning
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgMd2ordning))
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtFI_grund = New System.Windows.Forms.TextBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.edtRotVekhetx_x = New System.Windows.Forms.TextBox()
        Me.edtRotVekhety_y = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.cmbBtgKlass = New System.Windows.Forms.ComboBox()
        Me.edtFI_betong = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cmbRandvillkor = New System.Windows.Forms.ComboBox()
        Me.edtAreac = New System.Windows.Forms.TextBox()
        Me.edtAreas = New System.Windows.Forms.TextBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.edtIcx_x = New System.Windows.Forms.TextBox()
        Me.edtIsx_x = New System.Windows.Forms.TextBox()
        Me.edtIcy_y = New System.Windows.Forms.TextBox()
        Me.edtIsy_y = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.edtLengd = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtFI_grund)
        Me.Frame1.Controls.Add(Me.Frame4)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(8, 97)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(195, 122)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Bottenplatta"
        '
        'edtFI_grund
        '
        Me.edtFI_grund.BackColor = System.Drawing.SystemColors.Window
        Me.edtFI_grund.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtFI_grund.Location = New System.Drawing.Point(96, 90)
        Me.edtFI_grund.Name = "edtFI_grund"
        Me.edtFI_grund.Size = New System.Drawing.Size(41, 20)
        Me.edtFI_grund.TabIndex = 8
        Me.edtFI_grund.Text = "Text8"
        Me.edtFI_grund.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.edtRotVekhetx_x)
        Me.Frame4.Controls.Add(Me.edtRotVekhety_y)
        Me.Frame4.Controls.Add(Me.Label8)
        Me.Frame4.Controls.Add(Me.Label11)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(8, 16)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(179, 64)
        Me.Frame4.TabIndex = 5
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Rotationsvekhet  [10^-9 rad/kNm]"
        '
        'edtRotVekhetx_x
        '
        Me.edtRotVekhetx_x.BackColor = System.Drawing.SystemColors.Window
        Me.edtRotVekhetx_x.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtRotVekhetx_x.Location = New System.Drawing.Point(32, 35)
        Me.edtRotVekhetx_x.Name = "edtRotVekhetx_x"
        Me.edtRotVekhetx_x.Size = New System.Drawing.Size(50, 20)
        Me.edtRotVekhetx_x.TabIndex = 6
        Me.edtRotVekhetx_x.Text = "Text7"
        Me.edtRotVekhetx_x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtRotVekhety_y
        '
        Me.edtRotVekhety_y.BackColor = System.Drawing.SystemColors.Window
        Me.edtRotVekhety_y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtRotVekhety_y.Location = New System.Drawing.Point(123, 35)
        Me.edtRotVekhety_y.Name = "edtRotVekhety_y"
        Me.edtRotVekhety_y.Size = New System.Drawing.Size(50, 20)
        Me.edtRotVekhety_y.TabIndex = 7
        Me.edtRotVekhety_y.Text = "Text9"
        Me.edtRotVekhety_y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(20, 13)
        Me.Label8.TabIndex = 32
        Me.Label8.Text = "x-x"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(93, 38)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(20, 13)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "y-y"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 93)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Effektivt kryptal"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.cmbBtgKlass)
        Me.Frame3.Controls.Add(Me.edtFI_betong)
        Me.Frame3.Controls.Add(Me.Label1)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 8)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(195, 90)
        Me.Frame3.TabIndex = 1
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Betong"
        '
        'cmbBtgKlass
        '
        Me.cmbBtgKlass.BackColor = System.Drawing.SystemColors.Window
        Me.cmbBtgKlass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbBtgKlass.Location = New System.Drawing.Point(8, 16)
        Me.cmbBtgKlass.Name = "cmbBtgKlass"
        Me.cmbBtgKlass.Size = New System.Drawing.Size(139, 21)
        Me.cmbBtgKlass.TabIndex = 2
        '
        'edtFI_betong
        '
        Me.edtFI_betong.BackColor = System.Drawing.SystemColors.Window
        Me.edtFI_betong.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtFI_betong.Location = New System.Drawing.Point(85, 54)
        Me.edtFI_betong.Name = "edtFI_betong"
        Me.edtFI_betong.Size = New System.Drawing.Size(41, 20)
        Me.edtFI_betong.TabIndex = 3
        Me.edtFI_betong.Text = "Text10"
        Me.edtFI_betong.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(5, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Slutkrympning"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmbRandvillkor)
        Me.Frame2.Controls.Add(Me.edtAreac)
        Me.Frame2.Controls.Add(Me.edtAreas)
        Me.Frame2.Controls.Add(Me.Frame5)
        Me.Frame2.Controls.Add(Me.Label12)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.edtLengd)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label13)
        Me.Frame2.Controls.Add(Me.Label14)
        Me.Frame2.Controls.Add(Me.Label15)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(210, 8)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(204, 211)
        Me.Frame2.TabIndex = 9
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Skiva/Pelare"
        '
        'cmbRandvillkor
        '
        Me.cmbRandvillkor.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRandvillkor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbRandvillkor.Location = New System.Drawing.Point(78, 99)
        Me.cmbRandvillkor.Name = "cmbRandvillkor"
        Me.cmbRandvillkor.Size = New System.Drawing.Size(117, 21)
        Me.cmbRandvillkor.TabIndex = 13
        Me.cmbRandvillkor.Text = "Combo1"
        '
        'edtAreac
        '
        Me.edtAreac.BackColor = System.Drawing.SystemColors.Window
        Me.edtAreac.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAreac.Location = New System.Drawing.Point(78, 47)
        Me.edtAreac.Name = "edtAreac"
        Me.edtAreac.Size = New System.Drawing.Size(50, 20)
        Me.edtAreac.TabIndex = 11
        Me.edtAreac.Text = "Text1"
        Me.edtAreac.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtAreas
        '
        Me.edtAreas.BackColor = System.Drawing.SystemColors.Window
        Me.edtAreas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtAreas.Location = New System.Drawing.Point(78, 73)
        Me.edtAreas.Name = "edtAreas"
        Me.edtAreas.Size = New System.Drawing.Size(50, 20)
        Me.edtAreas.TabIndex = 12
        Me.edtAreas.Text = "Text4"
        Me.edtAreas.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.edtIcx_x)
        Me.Frame5.Controls.Add(Me.edtIsx_x)
        Me.Frame5.Controls.Add(Me.edtIcy_y)
        Me.Frame5.Controls.Add(Me.edtIsy_y)
        Me.Frame5.Controls.Add(Me.Label4)
        Me.Frame5.Controls.Add(Me.Label5)
        Me.Frame5.Controls.Add(Me.Label6)
        Me.Frame5.Controls.Add(Me.Label10)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(8, 121)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(187, 82)
        Me.Frame5.TabIndex = 14
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Tröghetsmoment [m4]"
        '
        'edtIcx_x
        '
        Me.edtIcx_x.BackColor = System.Drawing.SystemColors.Window
        Me.edtIcx_x.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtIcx_x.Location = New System.Drawing.Point(32, 32)
        Me.edtIcx_x.Name = "edtIcx_x"
        Me.edtIcx_x.Size = New System.Drawing.Size(50, 20)
        Me.edtIcx_x.TabIndex = 15
        Me.edtIcx_x.Text = "Text2"
        Me.edtIcx_x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtIsx_x
        '
        Me.edtIsx_x.BackColor = System.Drawing.SystemColors.Window
        Me.edtIsx_x.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtIsx_x.Location = New System.Drawing.Point(32, 57)
        Me.edtIsx_x.Name = "edtIsx_x"
        Me.edtIsx_x.Size = New System.Drawing.Size(50, 20)
        Me.edtIsx_x.TabIndex = 17
        Me.edtIsx_x.Text = "Text3"
        Me.edtIsx_x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtIcy_y
        '
        Me.edtIcy_y.BackColor = System.Drawing.SystemColors.Window
        Me.edtIcy_y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtIcy_y.Location = New System.Drawing.Point(97, 32)
        Me.edtIcy_y.Name = "edtIcy_y"
        Me.edtIcy_y.Size = New System.Drawing.Size(50, 20)
        Me.edtIcy_y.TabIndex = 16
        Me.edtIcy_y.Text = "Text5"
        Me.edtIcy_y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtIsy_y
        '
        Me.edtIsy_y.BackColor = System.Drawing.SystemColors.Window
        Me.edtIsy_y.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtIsy_y.Location = New System.Drawing.Point(97, 57)
        Me.edtIsy_y.Name = "edtIsy_y"
        Me.edtIsy_y.Size = New System.Drawing.Size(50, 20)
        Me.edtIsy_y.TabIndex = 18
        Me.edtIsy_y.Text = "Text6"
        Me.edtIsy_y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(111, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "y-y"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "Ic"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 60)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(15, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Is"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(49, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 13)
        Me.Label10.TabIndex = 10
        Me.Label10.Text = "x-x"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(6, 102)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Randvillkor"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 13)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "As"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Ac"
        '
        'edtLengd
        '
        Me.edtLengd.BackColor = System.Drawing.SystemColors.Window
        Me.edtLengd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtLengd.Location = New System.Drawing.Point(78, 21)
        Me.edtLengd.Name = "edtLengd"
        Me.edtLengd.Size = New System.Drawing.Size(50, 20)
        Me.edtLengd.TabIndex = 10
        Me.edtLengd.Text = "Text11"
        Me.edtLengd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(6, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Längd"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(134, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 13)
        Me.Label13.TabIndex = 18
        Me.Label13.Text = "m"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(134, 49)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "m²"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(134, 76)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(18, 13)
        Me.Label15.TabIndex = 16
        Me.Label15.Text = "m²"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(330, 227)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgMd2ordning
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(426, 263)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgMd2ordning"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Andra ordningens tilläggsmoment"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtFI_grund As System.Windows.Forms.TextBox
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents edtRotVekhetx_x As System.Windows.Forms.TextBox
    Friend WithEvents edtRotVekhety_y As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbBtgKlass As System.Windows.Forms.ComboBox
    Friend WithEvents edtFI_betong As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents edtAreac As System.Windows.Forms.TextBox
    Friend WithEvents edtAreas As System.Windows.Forms.TextBox
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents edtIcx_x As System.Windows.Forms.TextBox
    Friend WithEvents edtIsx_x As System.Windows.Forms.TextBox
    Friend WithEvents edtIcy_y As System.Windows.Forms.TextBox
    Friend WithEvents edtIsy_y As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents edtLengd As System.Windows.Forms.TextBox
    Friend WithEvents cmbRandvillkor As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
