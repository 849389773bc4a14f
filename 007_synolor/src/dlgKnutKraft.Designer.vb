<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgKnutKraft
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

    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtVanster As System.Windows.Forms.TextBox
    Friend WithEvents cmbKnut As System.Windows.Forms.ComboBox
    Friend WithEvents cmbRiktning As System.Windows.Forms.ComboBox
    Friend WithEvents cmbTyp As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbLastTyp As System.Windows.Forms.ComboBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgKnutKraft))
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtVanster = New System.Windows.Forms.TextBox()
        Me.cmbKnut = New System.Windows.Forms.ComboBox()
        Me.cmbRiktning = New System.Windows.Forms.ComboBox()
        Me.cmbTyp = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbLastTyp = New System.Windows.Forms.ComboBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(117, 186)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtVanster)
        Me.Frame1.Controls.Add(Me.cmbKnut)
        Me.Frame1.Controls.Add(Me.cmbRiktning)
        Me.Frame1.Controls.Add(Me.cmbTyp)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(6, 39)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(195, 141)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Kraft"
        '
        'edtVanster
        '
        Me.edtVanster.BackColor = System.Drawing.SystemColors.Window
        Me.edtVanster.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtVanster.Location = New System.Drawing.Point(91, 100)
        Me.edtVanster.Name = "edtVanster"
        Me.edtVanster.Size = New System.Drawing.Size(50, 20)
        Me.edtVanster.TabIndex = 5
        Me.edtVanster.Text = "Text3"
        Me.edtVanster.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbKnut
        '
        Me.cmbKnut.BackColor = System.Drawing.SystemColors.Window
        Me.cmbKnut.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbKnut.Location = New System.Drawing.Point(91, 73)
        Me.cmbKnut.Name = "cmbKnut"
        Me.cmbKnut.Size = New System.Drawing.Size(98, 21)
        Me.cmbKnut.TabIndex = 4
        Me.cmbKnut.Text = "Combo1"
        '
        'cmbRiktning
        '
        Me.cmbRiktning.BackColor = System.Drawing.SystemColors.Window
        Me.cmbRiktning.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbRiktning.Location = New System.Drawing.Point(91, 46)
        Me.cmbRiktning.Name = "cmbRiktning"
        Me.cmbRiktning.Size = New System.Drawing.Size(98, 21)
        Me.cmbRiktning.TabIndex = 3
        Me.cmbRiktning.Text = "Combo1"
        '
        'cmbTyp
        '
        Me.cmbTyp.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTyp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbTyp.Location = New System.Drawing.Point(91, 19)
        Me.cmbTyp.Name = "cmbTyp"
        Me.cmbTyp.Size = New System.Drawing.Size(98, 21)
        Me.cmbTyp.TabIndex = 2
        Me.cmbTyp.Text = "Combo2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 13)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Knut"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 103)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Ordinata"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(6, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Typ"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(6, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Riktning"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(145, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "kN,kNm"
        '
        'cmbLastTyp
        '
        Me.cmbLastTyp.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLastTyp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbLastTyp.Location = New System.Drawing.Point(99, 12)
        Me.cmbLastTyp.Name = "cmbLastTyp"
        Me.cmbLastTyp.Size = New System.Drawing.Size(98, 21)
        Me.cmbLastTyp.TabIndex = 1
        Me.cmbLastTyp.Text = "Combo3"
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(27, 186)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(84, 24)
        Me.btnDelete.TabIndex = 0
        Me.btnDelete.Text = "&Ta bort"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Lasttyp"
        '
        'dlgKnutKraft
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(213, 222)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.cmbLastTyp)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.Label5)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgKnutKraft"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Knutkraft"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
