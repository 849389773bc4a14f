<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSystemdata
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

    Friend WithEvents edtKantAvstand As System.Windows.Forms.TextBox
    Friend WithEvents edtPalAvstand As System.Windows.Forms.TextBox
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edty_nere As System.Windows.Forms.TextBox
    Friend WithEvents edty_uppe As System.Windows.Forms.TextBox
    Friend WithEvents edtx_hoger As System.Windows.Forms.TextBox
    Friend WithEvents edtx_vanster As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents chkPlan As System.Windows.Forms.CheckBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chkDifferentStiffnes As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSystemdata))
        Me.edtKantAvstand = New System.Windows.Forms.TextBox()
        Me.edtPalAvstand = New System.Windows.Forms.TextBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edty_nere = New System.Windows.Forms.TextBox()
        Me.edty_uppe = New System.Windows.Forms.TextBox()
        Me.edtx_hoger = New System.Windows.Forms.TextBox()
        Me.edtx_vanster = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.chkPlan = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkDifferentStiffnes = New System.Windows.Forms.CheckBox()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'edtKantAvstand
        '
        Me.edtKantAvstand.BackColor = System.Drawing.SystemColors.Window
        Me.edtKantAvstand.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtKantAvstand.Location = New System.Drawing.Point(181, 176)
        Me.edtKantAvstand.Name = "edtKantAvstand"
        Me.edtKantAvstand.Size = New System.Drawing.Size(41, 22)
        Me.edtKantAvstand.TabIndex = 9
        Me.edtKantAvstand.Text = "Text6"
        Me.edtKantAvstand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtPalAvstand
        '
        Me.edtPalAvstand.BackColor = System.Drawing.SystemColors.Window
        Me.edtPalAvstand.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtPalAvstand.Location = New System.Drawing.Point(181, 150)
        Me.edtPalAvstand.Name = "edtPalAvstand"
        Me.edtPalAvstand.Size = New System.Drawing.Size(41, 22)
        Me.edtPalAvstand.TabIndex = 8
        Me.edtPalAvstand.Text = "Text5"
        Me.edtPalAvstand.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edty_nere)
        Me.Frame1.Controls.Add(Me.edty_uppe)
        Me.Frame1.Controls.Add(Me.edtx_hoger)
        Me.Frame1.Controls.Add(Me.edtx_vanster)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label7)
        Me.Frame1.Controls.Add(Me.Label6)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(9, 70)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(252, 74)
        Me.Frame1.TabIndex = 3
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Geometri pålplatta [m]"
        '
        'edty_nere
        '
        Me.edty_nere.BackColor = System.Drawing.SystemColors.Window
        Me.edty_nere.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edty_nere.Location = New System.Drawing.Point(176, 45)
        Me.edty_nere.Name = "edty_nere"
        Me.edty_nere.Size = New System.Drawing.Size(41, 22)
        Me.edty_nere.TabIndex = 7
        Me.edty_nere.Text = "Text4"
        Me.edty_nere.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edty_uppe
        '
        Me.edty_uppe.BackColor = System.Drawing.SystemColors.Window
        Me.edty_uppe.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edty_uppe.Location = New System.Drawing.Point(176, 19)
        Me.edty_uppe.Name = "edty_uppe"
        Me.edty_uppe.Size = New System.Drawing.Size(41, 22)
        Me.edty_uppe.TabIndex = 5
        Me.edty_uppe.Text = "Text3"
        Me.edty_uppe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtx_hoger
        '
        Me.edtx_hoger.BackColor = System.Drawing.SystemColors.Window
        Me.edtx_hoger.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtx_hoger.Location = New System.Drawing.Point(65, 45)
        Me.edtx_hoger.Name = "edtx_hoger"
        Me.edtx_hoger.Size = New System.Drawing.Size(41, 22)
        Me.edtx_hoger.TabIndex = 6
        Me.edtx_hoger.Text = "Text2"
        Me.edtx_hoger.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtx_vanster
        '
        Me.edtx_vanster.BackColor = System.Drawing.SystemColors.Window
        Me.edtx_vanster.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtx_vanster.Location = New System.Drawing.Point(65, 19)
        Me.edtx_vanster.Name = "edtx_vanster"
        Me.edtx_vanster.Size = New System.Drawing.Size(41, 22)
        Me.edtx_vanster.TabIndex = 4
        Me.edtx_vanster.Text = "Text1"
        Me.edtx_vanster.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(129, 48)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 17)
        Me.Label9.TabIndex = 26
        Me.Label9.Text = "y,nere"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(129, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 17)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "y,uppe"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 17)
        Me.Label6.TabIndex = 24
        Me.Label6.Text = "x,höger"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 22)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 17)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "x,vänster"
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(91, 210)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 19
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(181, 210)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Nästa >"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'chkPlan
        '
        Me.chkPlan.BackColor = System.Drawing.SystemColors.Control
        Me.chkPlan.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkPlan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkPlan.Location = New System.Drawing.Point(12, 12)
        Me.chkPlan.Name = "chkPlan"
        Me.chkPlan.Size = New System.Drawing.Size(199, 23)
        Me.chkPlan.TabIndex = 2
        Me.chkPlan.Text = "Plan pålgrupp"
        Me.chkPlan.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(228, 179)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(19, 17)
        Me.Label13.TabIndex = 30
        Me.Label13.Text = "m"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(9, 179)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(151, 17)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "Minsta avstånd till kant"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(228, 153)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 17)
        Me.Label11.TabIndex = 28
        Me.Label11.Text = "m"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(9, 153)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(184, 17)
        Me.Label10.TabIndex = 27
        Me.Label10.Text = "Minsta avstånd mellan pålar"
        '
        'chkDifferentStiffnes
        '
        Me.chkDifferentStiffnes.BackColor = System.Drawing.SystemColors.Control
        Me.chkDifferentStiffnes.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDifferentStiffnes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDifferentStiffnes.Location = New System.Drawing.Point(12, 41)
        Me.chkDifferentStiffnes.Name = "chkDifferentStiffnes"
        Me.chkDifferentStiffnes.Size = New System.Drawing.Size(199, 23)
        Me.chkDifferentStiffnes.TabIndex = 31
        Me.chkDifferentStiffnes.Text = "Olika pålstyvheter"
        Me.chkDifferentStiffnes.UseVisualStyleBackColor = True
        '
        'dlgSystemdata
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(286, 245)
        Me.Controls.Add(Me.chkDifferentStiffnes)
        Me.Controls.Add(Me.edtKantAvstand)
        Me.Controls.Add(Me.edtPalAvstand)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.chkPlan)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSystemdata"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Systemdata"
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
