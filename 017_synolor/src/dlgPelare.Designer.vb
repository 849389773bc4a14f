<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlgPelare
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents chkCalc As System.Windows.Forms.CheckBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbSkjuv As System.Windows.Forms.ComboBox
    Friend WithEvents edtPlattjocklek As System.Windows.Forms.TextBox
    Friend WithEvents edtCmattRed As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtBx As System.Windows.Forms.TextBox
    Friend WithEvents rbtnRektangular As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnCirkular As System.Windows.Forms.RadioButton
    Friend WithEvents frameRektangular As System.Windows.Forms.GroupBox
    Friend WithEvents edtBy As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgPelare))
        Me.chkCalc = New System.Windows.Forms.CheckBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.cmbSkjuv = New System.Windows.Forms.ComboBox()
        Me.edtPlattjocklek = New System.Windows.Forms.TextBox()
        Me.edtCmattRed = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtBx = New System.Windows.Forms.TextBox()
        Me.rbtnRektangular = New System.Windows.Forms.RadioButton()
        Me.rbtnCirkular = New System.Windows.Forms.RadioButton()
        Me.frameRektangular = New System.Windows.Forms.GroupBox()
        Me.edtBy = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.frameRektangular.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkCalc
        '
        Me.chkCalc.AutoSize = True
        Me.chkCalc.BackColor = System.Drawing.SystemColors.Control
        Me.chkCalc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCalc.Location = New System.Drawing.Point(12, 12)
        Me.chkCalc.Name = "chkCalc"
        Me.chkCalc.Size = New System.Drawing.Size(71, 17)
        Me.chkCalc.TabIndex = 1
        Me.chkCalc.Text = "Beräknas"
        Me.chkCalc.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(158, 234)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmbSkjuv)
        Me.Frame2.Controls.Add(Me.edtPlattjocklek)
        Me.Frame2.Controls.Add(Me.edtCmattRed)
        Me.Frame2.Controls.Add(Me.Label4)
        Me.Frame2.Controls.Add(Me.Label3)
        Me.Frame2.Controls.Add(Me.Label2)
        Me.Frame2.Controls.Add(Me.Label1)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(12, 35)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(230, 98)
        Me.Frame2.TabIndex = 2
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Platta över pelare"
        '
        'cmbSkjuv
        '
        Me.cmbSkjuv.BackColor = System.Drawing.SystemColors.Window
        Me.cmbSkjuv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbSkjuv.Location = New System.Drawing.Point(153, 71)
        Me.cmbSkjuv.Name = "cmbSkjuv"
        Me.cmbSkjuv.Size = New System.Drawing.Size(74, 21)
        Me.cmbSkjuv.TabIndex = 4
        Me.cmbSkjuv.Text = "Combo1"
        '
        'edtPlattjocklek
        '
        Me.edtPlattjocklek.BackColor = System.Drawing.SystemColors.Window
        Me.edtPlattjocklek.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtPlattjocklek.Location = New System.Drawing.Point(153, 19)
        Me.edtPlattjocklek.Name = "edtPlattjocklek"
        Me.edtPlattjocklek.Size = New System.Drawing.Size(41, 20)
        Me.edtPlattjocklek.TabIndex = 2
        Me.edtPlattjocklek.Text = "Text9"
        Me.edtPlattjocklek.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtCmattRed
        '
        Me.edtCmattRed.BackColor = System.Drawing.SystemColors.Window
        Me.edtCmattRed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtCmattRed.Location = New System.Drawing.Point(154, 45)
        Me.edtCmattRed.Name = "edtCmattRed"
        Me.edtCmattRed.Size = New System.Drawing.Size(41, 20)
        Me.edtCmattRed.TabIndex = 3
        Me.edtCmattRed.Text = "Text10"
        Me.edtCmattRed.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(197, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 13)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "mm"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(197, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "mm"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Anordning av skjuvarmering"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Plattjocklek"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(122, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Reduktion av kritisk linje"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtBx)
        Me.Frame1.Controls.Add(Me.rbtnRektangular)
        Me.Frame1.Controls.Add(Me.rbtnCirkular)
        Me.Frame1.Controls.Add(Me.frameRektangular)
        Me.Frame1.Controls.Add(Me.Label20)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 139)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(230, 86)
        Me.Frame1.TabIndex = 5
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Pelare"
        '
        'edtBx
        '
        Me.edtBx.BackColor = System.Drawing.SystemColors.Window
        Me.edtBx.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBx.Location = New System.Drawing.Point(34, 40)
        Me.edtBx.Name = "edtBx"
        Me.edtBx.Size = New System.Drawing.Size(33, 20)
        Me.edtBx.TabIndex = 6
        Me.edtBx.Text = "Text1"
        '
        'rbtnRektangular
        '
        Me.rbtnRektangular.AutoSize = True
        Me.rbtnRektangular.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnRektangular.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnRektangular.Location = New System.Drawing.Point(112, 19)
        Me.rbtnRektangular.Name = "rbtnRektangular"
        Me.rbtnRektangular.Size = New System.Drawing.Size(83, 17)
        Me.rbtnRektangular.TabIndex = 7
        Me.rbtnRektangular.Text = "Rektangulär"
        Me.rbtnRektangular.UseVisualStyleBackColor = True
        '
        'rbtnCirkular
        '
        Me.rbtnCirkular.AutoSize = True
        Me.rbtnCirkular.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnCirkular.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnCirkular.Location = New System.Drawing.Point(19, 19)
        Me.rbtnCirkular.Name = "rbtnCirkular"
        Me.rbtnCirkular.Size = New System.Drawing.Size(60, 17)
        Me.rbtnCirkular.TabIndex = 5
        Me.rbtnCirkular.Text = "Cirkulär"
        Me.rbtnCirkular.UseVisualStyleBackColor = True
        '
        'frameRektangular
        '
        Me.frameRektangular.BackColor = System.Drawing.SystemColors.Control
        Me.frameRektangular.Controls.Add(Me.edtBy)
        Me.frameRektangular.Controls.Add(Me.Label6)
        Me.frameRektangular.Controls.Add(Me.Label19)
        Me.frameRektangular.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameRektangular.Location = New System.Drawing.Point(112, 26)
        Me.frameRektangular.Name = "frameRektangular"
        Me.frameRektangular.Size = New System.Drawing.Size(98, 50)
        Me.frameRektangular.TabIndex = 8
        Me.frameRektangular.TabStop = False
        '
        'edtBy
        '
        Me.edtBy.BackColor = System.Drawing.SystemColors.Window
        Me.edtBy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBy.Location = New System.Drawing.Point(24, 16)
        Me.edtBy.Name = "edtBy"
        Me.edtBy.Size = New System.Drawing.Size(33, 20)
        Me.edtBy.TabIndex = 8
        Me.edtBy.Text = "Text2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(7, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(18, 13)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "by"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(63, 19)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 13)
        Me.Label19.TabIndex = 19
        Me.Label19.Text = "mm"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(71, 43)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(23, 13)
        Me.Label20.TabIndex = 11
        Me.Label20.Text = "mm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(16, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "bx"
        '
        'dlgPelare
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(254, 270)
        Me.Controls.Add(Me.chkCalc)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgPelare"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pelare"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.frameRektangular.ResumeLayout(False)
        Me.frameRektangular.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
