<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgLasteffektOppna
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgLasteffektOppna))
        Me.OKButton = New System.Windows.Forms.Button()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.edtby_mur = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.edtt_mur = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.edtt_bpl = New System.Windows.Forms.TextBox()
        Me.edtBx = New System.Windows.Forms.TextBox()
        Me.edtBy = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.edtYpc = New System.Windows.Forms.TextBox()
        Me.edtXpc = New System.Windows.Forms.TextBox()
        Me.Frame11 = New System.Windows.Forms.GroupBox()
        Me.edtk0 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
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
        Me.cmbBearing = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.edtLager = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.edtPlushojd = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.buttonPicture1 = New System.Windows.Forms.ToolStripButton()
        Me.buttonPicture2 = New System.Windows.Forms.ToolStripButton()
        Me.buttonPicture3 = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Frame5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.Frame11.SuspendLayout()
        Me.Frame13.SuspendLayout()
        Me.Frame12.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(606, 521)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "&OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(61, 4)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 523)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Filnamn"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(64, 523)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Label3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(171, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "m"
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.GroupBox2)
        Me.Frame5.Controls.Add(Me.GroupBox1)
        Me.Frame5.Controls.Add(Me.Frame4)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame5.Location = New System.Drawing.Point(12, 159)
        Me.Frame5.Name = "Frame5"
        Me.Frame5.Size = New System.Drawing.Size(224, 208)
        Me.Frame5.TabIndex = 22
        Me.Frame5.TabStop = False
        Me.Frame5.Text = "Geometri [m]"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.edtby_mur)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.edtt_mur)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 125)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(116, 74)
        Me.GroupBox2.TabIndex = 71
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "mur"
        '
        'edtby_mur
        '
        Me.edtby_mur.BackColor = System.Drawing.SystemColors.Window
        Me.edtby_mur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtby_mur.Location = New System.Drawing.Point(44, 45)
        Me.edtby_mur.Name = "edtby_mur"
        Me.edtby_mur.Size = New System.Drawing.Size(41, 20)
        Me.edtby_mur.TabIndex = 73
        Me.edtby_mur.Text = "Text3"
        Me.edtby_mur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(18, 13)
        Me.Label9.TabIndex = 72
        Me.Label9.Text = "by"
        '
        'edtt_mur
        '
        Me.edtt_mur.BackColor = System.Drawing.SystemColors.Window
        Me.edtt_mur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtt_mur.Location = New System.Drawing.Point(44, 19)
        Me.edtt_mur.Name = "edtt_mur"
        Me.edtt_mur.Size = New System.Drawing.Size(41, 20)
        Me.edtt_mur.TabIndex = 71
        Me.edtt_mur.Text = "Text3"
        Me.edtt_mur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 22)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 13)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "t "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.edtt_bpl)
        Me.GroupBox1.Controls.Add(Me.edtBx)
        Me.GroupBox1.Controls.Add(Me.edtBy)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(116, 100)
        Me.GroupBox1.TabIndex = 70
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "bpl"
        '
        'edtt_bpl
        '
        Me.edtt_bpl.BackColor = System.Drawing.SystemColors.Window
        Me.edtt_bpl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtt_bpl.Location = New System.Drawing.Point(44, 71)
        Me.edtt_bpl.Name = "edtt_bpl"
        Me.edtt_bpl.Size = New System.Drawing.Size(41, 20)
        Me.edtt_bpl.TabIndex = 70
        Me.edtt_bpl.Text = "Text3"
        Me.edtt_bpl.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtBx
        '
        Me.edtBx.BackColor = System.Drawing.SystemColors.Window
        Me.edtBx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBx.Location = New System.Drawing.Point(44, 19)
        Me.edtBx.Name = "edtBx"
        Me.edtBx.Size = New System.Drawing.Size(41, 20)
        Me.edtBx.TabIndex = 68
        Me.edtBx.Text = "Text3"
        Me.edtBx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtBy
        '
        Me.edtBy.BackColor = System.Drawing.SystemColors.Window
        Me.edtBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBy.Location = New System.Drawing.Point(44, 45)
        Me.edtBy.Name = "edtBy"
        Me.edtBy.Size = New System.Drawing.Size(41, 20)
        Me.edtBy.TabIndex = 69
        Me.edtBy.Text = "Text4"
        Me.edtBy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(6, 74)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 73
        Me.Label21.Text = "t "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 13)
        Me.Label6.TabIndex = 72
        Me.Label6.Text = "bx"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = "by"
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.edtYpc)
        Me.Frame4.Controls.Add(Me.edtXpc)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(128, 19)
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
        Me.edtYpc.Location = New System.Drawing.Point(6, 45)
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
        Me.edtXpc.Location = New System.Drawing.Point(6, 19)
        Me.edtXpc.Name = "edtXpc"
        Me.edtXpc.Size = New System.Drawing.Size(41, 20)
        Me.edtXpc.TabIndex = 26
        Me.edtXpc.Text = "Text22"
        Me.edtXpc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame11
        '
        Me.Frame11.BackColor = System.Drawing.SystemColors.Control
        Me.Frame11.Controls.Add(Me.edtk0)
        Me.Frame11.Controls.Add(Me.Label12)
        Me.Frame11.Controls.Add(Me.Label11)
        Me.Frame11.Controls.Add(Me.Frame13)
        Me.Frame11.Controls.Add(Me.Frame12)
        Me.Frame11.Controls.Add(Me.edtqoverlast)
        Me.Frame11.Controls.Add(Me.Label19)
        Me.Frame11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame11.Location = New System.Drawing.Point(12, 373)
        Me.Frame11.Name = "Frame11"
        Me.Frame11.Size = New System.Drawing.Size(224, 147)
        Me.Frame11.TabIndex = 36
        Me.Frame11.TabStop = False
        Me.Frame11.Text = "Laster"
        '
        'edtk0
        '
        Me.edtk0.BackColor = System.Drawing.SystemColors.Window
        Me.edtk0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtk0.Location = New System.Drawing.Point(168, 19)
        Me.edtk0.Name = "edtk0"
        Me.edtk0.Size = New System.Drawing.Size(35, 20)
        Me.edtk0.TabIndex = 66
        Me.edtk0.Text = "Text1"
        Me.edtk0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(146, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(19, 13)
        Me.Label12.TabIndex = 65
        Me.Label12.Text = "k0"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(114, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(26, 13)
        Me.Label11.TabIndex = 64
        Me.Label11.Text = "kPa"
        '
        'Frame13
        '
        Me.Frame13.BackColor = System.Drawing.SystemColors.Control
        Me.Frame13.Controls.Add(Me.edth_jord_right)
        Me.Frame13.Controls.Add(Me.edth_jord_left)
        Me.Frame13.Controls.Add(Me.Label22)
        Me.Frame13.Controls.Add(Me.Label20)
        Me.Frame13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame13.Location = New System.Drawing.Point(6, 45)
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
        Me.edth_jord_left.Location = New System.Drawing.Point(52, 16)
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
        Me.Label22.Location = New System.Drawing.Point(98, 19)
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
        Me.Frame12.Location = New System.Drawing.Point(6, 92)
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
        Me.edtYc.Location = New System.Drawing.Point(52, 21)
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
        Me.Label24.Location = New System.Drawing.Point(6, 24)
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
        Me.Label23.Location = New System.Drawing.Point(98, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(27, 13)
        Me.Label23.TabIndex = 65
        Me.Label23.Text = "Jord"
        '
        'edtqoverlast
        '
        Me.edtqoverlast.BackColor = System.Drawing.SystemColors.Window
        Me.edtqoverlast.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtqoverlast.Location = New System.Drawing.Point(58, 19)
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
        Me.Label19.Location = New System.Drawing.Point(6, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(46, 13)
        Me.Label19.TabIndex = 63
        Me.Label19.Text = "Överlast"
        '
        'cmbBearing
        '
        Me.cmbBearing.FormattingEnabled = True
        Me.cmbBearing.Location = New System.Drawing.Point(82, 98)
        Me.cmbBearing.Name = "cmbBearing"
        Me.cmbBearing.Size = New System.Drawing.Size(121, 21)
        Me.cmbBearing.TabIndex = 12
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Bearing"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.edtLager)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.edtPlushojd)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 19)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(212, 73)
        Me.GroupBox4.TabIndex = 16
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Plushöjder"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(34, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Lager"
        '
        'edtLager
        '
        Me.edtLager.Location = New System.Drawing.Point(76, 45)
        Me.edtLager.Name = "edtLager"
        Me.edtLager.Size = New System.Drawing.Size(49, 20)
        Me.edtLager.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Uk bpl"
        '
        'edtPlushojd
        '
        Me.edtPlushojd.Location = New System.Drawing.Point(76, 19)
        Me.edtPlushojd.Name = "edtPlushojd"
        Me.edtPlushojd.Size = New System.Drawing.Size(49, 20)
        Me.edtPlushojd.TabIndex = 16
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.GroupBox4)
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.cmbBearing)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 28)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(224, 125)
        Me.GroupBox3.TabIndex = 37
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Laster lager"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonPicture1, Me.buttonPicture2, Me.buttonPicture3})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(702, 25)
        Me.ToolStrip1.TabIndex = 38
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'buttonPicture1
        '
        Me.buttonPicture1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPicture1.Image = CType(resources.GetObject("buttonPicture1.Image"), System.Drawing.Image)
        Me.buttonPicture1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonPicture1.Name = "buttonPicture1"
        Me.buttonPicture1.Size = New System.Drawing.Size(23, 22)
        Me.buttonPicture1.Text = "Bild 1"
        '
        'buttonPicture2
        '
        Me.buttonPicture2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPicture2.Image = CType(resources.GetObject("buttonPicture2.Image"), System.Drawing.Image)
        Me.buttonPicture2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonPicture2.Name = "buttonPicture2"
        Me.buttonPicture2.Size = New System.Drawing.Size(23, 22)
        Me.buttonPicture2.Text = "Bild 2"
        '
        'buttonPicture3
        '
        Me.buttonPicture3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPicture3.Image = CType(resources.GetObject("buttonPicture3.Image"), System.Drawing.Image)
        Me.buttonPicture3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonPicture3.Name = "buttonPicture3"
        Me.buttonPicture3.Size = New System.Drawing.Size(23, 22)
        Me.buttonPicture3.Text = "Bild 3"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Geometri1
        Me.PictureBox1.Location = New System.Drawing.Point(242, 28)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(448, 397)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'dlgLasteffektOppna
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(702, 557)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.Frame11)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgLasteffektOppna"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Lasteffekt BRIGADE"
        Me.Frame5.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Frame4.ResumeLayout(False)
        Me.Frame4.PerformLayout()
        Me.Frame11.ResumeLayout(False)
        Me.Frame11.PerformLayout()
        Me.Frame13.ResumeLayout(False)
        Me.Frame13.PerformLayout()
        Me.Frame12.ResumeLayout(False)
        Me.Frame12.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents edtYpc As System.Windows.Forms.TextBox
    Friend WithEvents edtXpc As System.Windows.Forms.TextBox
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
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents edtby_mur As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents edtt_mur As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtt_bpl As System.Windows.Forms.TextBox
    Friend WithEvents edtBx As System.Windows.Forms.TextBox
    Friend WithEvents edtBy As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbBearing As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents edtLager As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edtPlushojd As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents buttonPicture1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonPicture2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonPicture3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents edtk0 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents ContextMenuStrip2 As ContextMenuStrip
End Class
