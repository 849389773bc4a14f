<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class dlgValBetongDim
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
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents listULS As System.Windows.Forms.ListBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents listSLS As System.Windows.Forms.ListBox
    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents listStanger As System.Windows.Forms.ListBox
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgValBetongDim))
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.listULS = New System.Windows.Forms.ListBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.listSLS = New System.Windows.Forms.ListBox()
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.listStanger = New System.Windows.Forms.ListBox()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Frame2)
        Me.Frame1.Controls.Add(Me.Frame3)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(157, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(232, 234)
        Me.Frame1.TabIndex = 4
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Lastkombination"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.listULS)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(8, 129)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(211, 98)
        Me.Frame2.TabIndex = 7
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Brottgränstillstånd"
        '
        'listULS
        '
        Me.listULS.BackColor = System.Drawing.SystemColors.Window
        Me.listULS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.listULS.Location = New System.Drawing.Point(8, 16)
        Me.listULS.Name = "listULS"
        Me.listULS.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.listULS.Size = New System.Drawing.Size(195, 69)
        Me.listULS.TabIndex = 8
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.listSLS)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(8, 16)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(211, 106)
        Me.Frame3.TabIndex = 5
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Bruksgränstillstånd"
        '
        'listSLS
        '
        Me.listSLS.BackColor = System.Drawing.SystemColors.Window
        Me.listSLS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.listSLS.Location = New System.Drawing.Point(8, 16)
        Me.listSLS.Name = "listSLS"
        Me.listSLS.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.listSLS.Size = New System.Drawing.Size(195, 69)
        Me.listSLS.TabIndex = 6
        '
        'Frame4
        '
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.listStanger)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Location = New System.Drawing.Point(12, 12)
        Me.Frame4.Name = "Frame4"
        Me.Frame4.Size = New System.Drawing.Size(139, 234)
        Me.Frame4.TabIndex = 2
        Me.Frame4.TabStop = False
        Me.Frame4.Text = "Stänger"
        '
        'listStanger
        '
        Me.listStanger.BackColor = System.Drawing.SystemColors.Window
        Me.listStanger.ForeColor = System.Drawing.SystemColors.WindowText
        Me.listStanger.Location = New System.Drawing.Point(8, 16)
        Me.listStanger.Name = "listStanger"
        Me.listStanger.SelectionMode = System.Windows.Forms.SelectionMode.MultiSimple
        Me.listStanger.Size = New System.Drawing.Size(122, 199)
        Me.listStanger.TabIndex = 3
        '
        'CancelBtn
        '
        Me.CancelBtn.BackColor = System.Drawing.SystemColors.Control
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CancelBtn.Location = New System.Drawing.Point(210, 251)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(82, 25)
        Me.CancelBtn.TabIndex = 1
        Me.CancelBtn.Text = "Ångra"
        Me.CancelBtn.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(305, 252)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgValBetongDim
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(401, 288)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgValBetongDim"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Val av stänger och lastkombinationer"
        Me.Frame1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
