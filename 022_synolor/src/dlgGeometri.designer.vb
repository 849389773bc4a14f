<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGeometri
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgGeometri))
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.Frame12 = New System.Windows.Forms.GroupBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtZvk = New System.Windows.Forms.TextBox()
        Me.edtZhk = New System.Windows.Forms.TextBox()
        Me.edtZvm = New System.Windows.Forms.TextBox()
        Me.edtZhm = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.edtBx = New System.Windows.Forms.TextBox()
        Me.edtBy = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.edtHz = New System.Windows.Forms.TextBox()
        Me.Frame11 = New System.Windows.Forms.GroupBox()
        Me.edtYpc = New System.Windows.Forms.TextBox()
        Me.edtXpc = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.edtHh = New System.Windows.Forms.TextBox()
        Me.edtHm = New System.Windows.Forms.TextBox()
        Me.edtHv = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Frame7 = New System.Windows.Forms.GroupBox()
        Me.edtLx = New System.Windows.Forms.TextBox()
        Me.edtLy = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Frame12.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame7.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(219, 424)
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
        Me.btnBacka.Location = New System.Drawing.Point(129, 424)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 23
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'Frame12
        '
        Me.Frame12.BackColor = System.Drawing.SystemColors.Control
        Me.Frame12.Controls.Add(Me.Frame1)
        Me.Frame12.Controls.Add(Me.Frame4)
        Me.Frame12.Controls.Add(Me.Frame2)
        Me.Frame12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame12.Location = New System.Drawing.Point(12, 12)
        Me.Frame12.Name = "Frame12"
        Me.Frame12.Size = New System.Drawing.Size(291, 403)
        Me.Frame12.TabIndex = 1
        Me.Frame12.TabStop = False
        Me.Frame12.Text = "Geometri"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtZvk)
        Me.Frame1.Controls.Add(Me.edtZhk)
        Me.Frame1.Controls.Add(Me.edtZvm)
        Me.Frame1.Controls.Add(Me.edtZhm)
        Me.Frame1.Controls.Add(Me.Label26)
        Me.Frame1.Controls.Add(Me.Label25)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(11, 302)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(265, 89)
        Me.Frame1.TabIndex = 18
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Markhöjd från uk platta [m]"
        '
        'edtZvk
        '
        Me.edtZvk.BackColor = System.Drawing.SystemColors.Window
        Me.edtZvk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZvk.Location = New System.Drawing.Point(90, 32)
        Me.edtZvk.Name = "edtZvk"
        Me.edtZvk.Size = New System.Drawing.Size(41, 20)
        Me.edtZvk.TabIndex = 19
        Me.edtZvk.Text = "Text1"
        Me.edtZvk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtZhk
        '
        Me.edtZhk.BackColor = System.Drawing.SystemColors.Window
        Me.edtZhk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZhk.Location = New System.Drawing.Point(154, 32)
        Me.edtZhk.Name = "edtZhk"
        Me.edtZhk.Size = New System.Drawing.Size(41, 20)
        Me.edtZhk.TabIndex = 20
        Me.edtZhk.Text = "Text2"
        Me.edtZhk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtZvm
        '
        Me.edtZvm.BackColor = System.Drawing.SystemColors.Window
        Me.edtZvm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZvm.Location = New System.Drawing.Point(90, 58)
        Me.edtZvm.Name = "edtZvm"
        Me.edtZvm.Size = New System.Drawing.Size(41, 20)
        Me.edtZvm.TabIndex = 21
        Me.edtZvm.Text = "Text3"
        Me.edtZvm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtZhm
        '
        Me.edtZhm.BackColor = System.Drawing.SystemColors.Window
        Me.edtZhm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZhm.Location = New System.Drawing.Point(154, 58)
        Me.edtZhm.Name = "edtZhm"
        Me.edtZhm.Size = New System.Drawing.Size(41, 20)
        Me.edtZhm.TabIndex = 22
        Me.edtZhm.Text = "Text4"
        Me.edtZhm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(157, 16)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(34, 13)
        Me.Label26.TabIndex = 37
        Me.Label26.Text = "höger"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(91, 16)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(42, 13)
        Me.Label25.TabIndex = 36
        Me.Label25.Text = "vänster"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 35
        Me.Label1.Text = "Plattkant"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 61)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Pelarkant"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.Frame5)
        Me.Frame4.Controls.Add(Me.edtHz)
        Me.Frame4.Controls.Add(Me.Frame11)
        Me.Frame4.Controls.Add(Me.Label6)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(11, 161)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(265, 135)
        Me.Frame4.TabIndex = 10
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Pelare"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.edtBx)
        Me.Frame5.Controls.Add(Me.edtBy)
        Me.Frame5.Controls.Add(Me.Label7)
        Me.Frame5.Controls.Add(Me.Label8)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(13, 45)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(106, 79)
        Me.Frame5.TabIndex = 12
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Bredd [mm]"
        '
        'edtBx
        '
        Me.edtBx.BackColor = System.Drawing.SystemColors.Window
        Me.edtBx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBx.Location = New System.Drawing.Point(59, 19)
        Me.edtBx.Name = "edtBx"
        Me.edtBx.Size = New System.Drawing.Size(41, 20)
        Me.edtBx.TabIndex = 13
        Me.edtBx.Text = "Text8"
        Me.edtBx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtBy
        '
        Me.edtBy.BackColor = System.Drawing.SystemColors.Window
        Me.edtBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBy.Location = New System.Drawing.Point(59, 45)
        Me.edtBy.Name = "edtBy"
        Me.edtBy.Size = New System.Drawing.Size(41, 20)
        Me.edtBy.TabIndex = 14
        Me.edtBy.Text = "Text9"
        Me.edtBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "x-riktn"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "y-riktn"
        '
        'edtHz
        '
        Me.edtHz.BackColor = System.Drawing.SystemColors.Window
        Me.edtHz.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtHz.Location = New System.Drawing.Point(51, 19)
        Me.edtHz.Name = "edtHz"
        Me.edtHz.Size = New System.Drawing.Size(50, 20)
        Me.edtHz.TabIndex = 11
        Me.edtHz.Text = "Text10"
        Me.edtHz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me.edtYpc)
        Me.Frame11.Controls.Add(Me.edtXpc)
        Me.Frame11.Controls.Add(Me.Label21)
        Me.Frame11.Controls.Add(Me.Label20)
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(125, 45)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(130, 79)
        Me.Frame11.TabIndex = 15
        Me.Frame11.TabStop = False
        Me.Frame11.Text = "Placering [m]"
        '
        'edtYpc
        '
        Me.edtYpc.BackColor = System.Drawing.SystemColors.Window
        Me.edtYpc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtYpc.Location = New System.Drawing.Point(80, 45)
        Me.edtYpc.Name = "edtYpc"
        Me.edtYpc.Size = New System.Drawing.Size(41, 20)
        Me.edtYpc.TabIndex = 17
        Me.edtYpc.Text = "Text23"
        Me.edtYpc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtXpc
        '
        Me.edtXpc.BackColor = System.Drawing.SystemColors.Window
        Me.edtXpc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtXpc.Location = New System.Drawing.Point(80, 19)
        Me.edtXpc.Name = "edtXpc"
        Me.edtXpc.Size = New System.Drawing.Size(41, 20)
        Me.edtXpc.TabIndex = 16
        Me.edtXpc.Text = "Text22"
        Me.edtXpc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 13)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "y-riktn"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(8, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(35, 13)
        Me.Label20.TabIndex = 27
        Me.Label20.Text = "x-riktn"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Längd"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Frame3)
        Me.Frame2.Controls.Add(Me.Frame7)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(14, 19)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(262, 136)
        Me.Frame2.TabIndex = 2
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Platta"
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.edtHh)
        Me.Frame3.Controls.Add(Me.edtHm)
        Me.Frame3.Controls.Add(Me.edtHv)
        Me.Frame3.Controls.Add(Me.Label5)
        Me.Frame3.Controls.Add(Me.Label4)
        Me.Frame3.Controls.Add(Me.Label3)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(122, 19)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(130, 106)
        Me.Frame3.TabIndex = 6
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Platttjocklek [mm]"
        '
        'edtHh
        '
        Me.edtHh.BackColor = System.Drawing.SystemColors.Window
        Me.edtHh.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtHh.Location = New System.Drawing.Point(80, 73)
        Me.edtHh.Name = "edtHh"
        Me.edtHh.Size = New System.Drawing.Size(41, 20)
        Me.edtHh.TabIndex = 9
        Me.edtHh.Text = "Text7"
        Me.edtHh.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtHm
        '
        Me.edtHm.BackColor = System.Drawing.SystemColors.Window
        Me.edtHm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtHm.Location = New System.Drawing.Point(80, 47)
        Me.edtHm.Name = "edtHm"
        Me.edtHm.Size = New System.Drawing.Size(41, 20)
        Me.edtHm.TabIndex = 8
        Me.edtHm.Text = "Text6"
        Me.edtHm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtHv
        '
        Me.edtHv.BackColor = System.Drawing.SystemColors.Window
        Me.edtHv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtHv.Location = New System.Drawing.Point(80, 21)
        Me.edtHv.Name = "edtHv"
        Me.edtHv.Size = New System.Drawing.Size(41, 20)
        Me.edtHv.TabIndex = 7
        Me.edtHv.Text = "Text5"
        Me.edtHv.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(60, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Höger kant"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 50)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Mitten"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Vänster kant"
        '
        'Frame7
        '
        Me.Frame7.BackColor = System.Drawing.SystemColors.Control
        Me.Frame7.Controls.Add(Me.edtLx)
        Me.Frame7.Controls.Add(Me.edtLy)
        Me.Frame7.Controls.Add(Me.Label11)
        Me.Frame7.Controls.Add(Me.Label12)
        Me.Frame7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame7.Location = New System.Drawing.Point(10, 19)
        Me.Frame7.Name = "Frame7"
        Me.Frame7.Size = New System.Drawing.Size(106, 106)
        Me.Frame7.TabIndex = 3
        Me.Frame7.TabStop = False
        Me.Frame7.Text = "Längd [m]"
        '
        'edtLx
        '
        Me.edtLx.BackColor = System.Drawing.SystemColors.Window
        Me.edtLx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtLx.Location = New System.Drawing.Point(59, 23)
        Me.edtLx.Name = "edtLx"
        Me.edtLx.Size = New System.Drawing.Size(41, 20)
        Me.edtLx.TabIndex = 4
        Me.edtLx.Text = "Text13"
        Me.edtLx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtLy
        '
        Me.edtLy.BackColor = System.Drawing.SystemColors.Window
        Me.edtLy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtLy.Location = New System.Drawing.Point(59, 49)
        Me.edtLy.Name = "edtLy"
        Me.edtLy.Size = New System.Drawing.Size(41, 20)
        Me.edtLy.TabIndex = 5
        Me.edtLy.Text = "Text14"
        Me.edtLy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(9, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "x-riktn"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(9, 52)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(35, 13)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "y-riktn"
        '
        'dlgGeometri
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(315, 460)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.Frame12)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGeometri"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Geometri"
        Me.Frame12.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.Frame11.ResumeLayout(False)
        Me.Frame11.PerformLayout()
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame7.ResumeLayout(False)
        Me.Frame7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents Frame12 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtZvk As System.Windows.Forms.TextBox
    Friend WithEvents edtZhk As System.Windows.Forms.TextBox
    Friend WithEvents edtZvm As System.Windows.Forms.TextBox
    Friend WithEvents edtZhm As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents edtBx As System.Windows.Forms.TextBox
    Friend WithEvents edtBy As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edtHz As System.Windows.Forms.TextBox
    Friend WithEvents Frame11 As System.Windows.Forms.GroupBox
    Friend WithEvents edtYpc As System.Windows.Forms.TextBox
    Friend WithEvents edtXpc As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents edtHh As System.Windows.Forms.TextBox
    Friend WithEvents edtHm As System.Windows.Forms.TextBox
    Friend WithEvents edtHv As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Frame7 As System.Windows.Forms.GroupBox
    Friend WithEvents edtLx As System.Windows.Forms.TextBox
    Friend WithEvents edtLy As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
End Class
