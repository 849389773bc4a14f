<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgHuvudlast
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
    Friend WithEvents chkOlyckslast As System.Windows.Forms.CheckBox
    Friend WithEvents chkIs_stromtryck As System.Windows.Forms.CheckBox
    Friend WithEvents chkTemperaturandring As System.Windows.Forms.CheckBox
    Friend WithEvents chkLast_pa_bank As System.Windows.Forms.CheckBox
    Friend WithEvents chkVind As System.Windows.Forms.CheckBox
    Friend WithEvents chkGC_bana As System.Windows.Forms.CheckBox
    Friend WithEvents chkgrp_Typfordon_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkgrp_Typfordon_1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkgrp_4 As System.Windows.Forms.CheckBox
    Friend WithEvents chkgrp_3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkgrp_2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkgrp_1b As System.Windows.Forms.CheckBox
    Friend WithEvents chkgrp_1a As System.Windows.Forms.CheckBox
    Friend WithEvents OKButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.chkOlyckslast = New System.Windows.Forms.CheckBox()
        Me.chkIs_stromtryck = New System.Windows.Forms.CheckBox()
        Me.chkTemperaturandring = New System.Windows.Forms.CheckBox()
        Me.chkLast_pa_bank = New System.Windows.Forms.CheckBox()
        Me.chkVind = New System.Windows.Forms.CheckBox()
        Me.chkGC_bana = New System.Windows.Forms.CheckBox()
        Me.chkgrp_Typfordon_2 = New System.Windows.Forms.CheckBox()
        Me.chkgrp_Typfordon_1 = New System.Windows.Forms.CheckBox()
        Me.chkgrp_4 = New System.Windows.Forms.CheckBox()
        Me.chkgrp_3 = New System.Windows.Forms.CheckBox()
        Me.chkgrp_2 = New System.Windows.Forms.CheckBox()
        Me.chkgrp_1b = New System.Windows.Forms.CheckBox()
        Me.chkgrp_1a = New System.Windows.Forms.CheckBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'chkOlyckslast
        '
        Me.chkOlyckslast.BackColor = System.Drawing.SystemColors.Control
        Me.chkOlyckslast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkOlyckslast.Location = New System.Drawing.Point(12, 288)
        Me.chkOlyckslast.Name = "chkOlyckslast"
        Me.chkOlyckslast.Size = New System.Drawing.Size(106, 17)
        Me.chkOlyckslast.TabIndex = 13
        Me.chkOlyckslast.Text = "Olyckslast"
        Me.chkOlyckslast.UseVisualStyleBackColor = True
        '
        'chkIs_stromtryck
        '
        Me.chkIs_stromtryck.BackColor = System.Drawing.SystemColors.Control
        Me.chkIs_stromtryck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkIs_stromtryck.Location = New System.Drawing.Point(12, 265)
        Me.chkIs_stromtryck.Name = "chkIs_stromtryck"
        Me.chkIs_stromtryck.Size = New System.Drawing.Size(106, 17)
        Me.chkIs_stromtryck.TabIndex = 12
        Me.chkIs_stromtryck.Text = "Is och strömtryck"
        Me.chkIs_stromtryck.UseVisualStyleBackColor = True
        '
        'chkTemperaturandring
        '
        Me.chkTemperaturandring.BackColor = System.Drawing.SystemColors.Control
        Me.chkTemperaturandring.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTemperaturandring.Location = New System.Drawing.Point(12, 242)
        Me.chkTemperaturandring.Name = "chkTemperaturandring"
        Me.chkTemperaturandring.Size = New System.Drawing.Size(114, 17)
        Me.chkTemperaturandring.TabIndex = 11
        Me.chkTemperaturandring.Text = "Temperaturändring"
        Me.chkTemperaturandring.UseVisualStyleBackColor = True
        '
        'chkLast_pa_bank
        '
        Me.chkLast_pa_bank.BackColor = System.Drawing.SystemColors.Control
        Me.chkLast_pa_bank.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkLast_pa_bank.Location = New System.Drawing.Point(12, 219)
        Me.chkLast_pa_bank.Name = "chkLast_pa_bank"
        Me.chkLast_pa_bank.Size = New System.Drawing.Size(106, 17)
        Me.chkLast_pa_bank.TabIndex = 10
        Me.chkLast_pa_bank.Text = "Last pa bank"
        Me.chkLast_pa_bank.UseVisualStyleBackColor = True
        '
        'chkVind
        '
        Me.chkVind.BackColor = System.Drawing.SystemColors.Control
        Me.chkVind.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkVind.Location = New System.Drawing.Point(12, 196)
        Me.chkVind.Name = "chkVind"
        Me.chkVind.Size = New System.Drawing.Size(90, 17)
        Me.chkVind.TabIndex = 9
        Me.chkVind.Text = "Vind"
        Me.chkVind.UseVisualStyleBackColor = True
        '
        'chkGC_bana
        '
        Me.chkGC_bana.BackColor = System.Drawing.SystemColors.Control
        Me.chkGC_bana.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkGC_bana.Location = New System.Drawing.Point(12, 173)
        Me.chkGC_bana.Name = "chkGC_bana"
        Me.chkGC_bana.Size = New System.Drawing.Size(98, 17)
        Me.chkGC_bana.TabIndex = 8
        Me.chkGC_bana.Text = "GC_bana"
        Me.chkGC_bana.UseVisualStyleBackColor = True
        '
        'chkgrp_Typfordon_2
        '
        Me.chkgrp_Typfordon_2.BackColor = System.Drawing.SystemColors.Control
        Me.chkgrp_Typfordon_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkgrp_Typfordon_2.Location = New System.Drawing.Point(12, 150)
        Me.chkgrp_Typfordon_2.Name = "chkgrp_Typfordon_2"
        Me.chkgrp_Typfordon_2.Size = New System.Drawing.Size(114, 17)
        Me.chkgrp_Typfordon_2.TabIndex = 7
        Me.chkgrp_Typfordon_2.Text = "grp_Typfordon_2"
        Me.chkgrp_Typfordon_2.UseVisualStyleBackColor = True
        '
        'chkgrp_Typfordon_1
        '
        Me.chkgrp_Typfordon_1.BackColor = System.Drawing.SystemColors.Control
        Me.chkgrp_Typfordon_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkgrp_Typfordon_1.Location = New System.Drawing.Point(12, 127)
        Me.chkgrp_Typfordon_1.Name = "chkgrp_Typfordon_1"
        Me.chkgrp_Typfordon_1.Size = New System.Drawing.Size(114, 17)
        Me.chkgrp_Typfordon_1.TabIndex = 6
        Me.chkgrp_Typfordon_1.Text = "grp_Typfordon_1"
        Me.chkgrp_Typfordon_1.UseVisualStyleBackColor = True
        '
        'chkgrp_4
        '
        Me.chkgrp_4.BackColor = System.Drawing.SystemColors.Control
        Me.chkgrp_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkgrp_4.Location = New System.Drawing.Point(12, 104)
        Me.chkgrp_4.Name = "chkgrp_4"
        Me.chkgrp_4.Size = New System.Drawing.Size(58, 17)
        Me.chkgrp_4.TabIndex = 5
        Me.chkgrp_4.Text = "grp_4"
        Me.chkgrp_4.UseVisualStyleBackColor = True
        '
        'chkgrp_3
        '
        Me.chkgrp_3.BackColor = System.Drawing.SystemColors.Control
        Me.chkgrp_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkgrp_3.Location = New System.Drawing.Point(12, 81)
        Me.chkgrp_3.Name = "chkgrp_3"
        Me.chkgrp_3.Size = New System.Drawing.Size(58, 17)
        Me.chkgrp_3.TabIndex = 4
        Me.chkgrp_3.Text = "grp_3"
        Me.chkgrp_3.UseVisualStyleBackColor = True
        '
        'chkgrp_2
        '
        Me.chkgrp_2.BackColor = System.Drawing.SystemColors.Control
        Me.chkgrp_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkgrp_2.Location = New System.Drawing.Point(12, 58)
        Me.chkgrp_2.Name = "chkgrp_2"
        Me.chkgrp_2.Size = New System.Drawing.Size(82, 17)
        Me.chkgrp_2.TabIndex = 3
        Me.chkgrp_2.Text = "grp_2"
        Me.chkgrp_2.UseVisualStyleBackColor = True
        '
        'chkgrp_1b
        '
        Me.chkgrp_1b.BackColor = System.Drawing.SystemColors.Control
        Me.chkgrp_1b.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkgrp_1b.Location = New System.Drawing.Point(12, 35)
        Me.chkgrp_1b.Name = "chkgrp_1b"
        Me.chkgrp_1b.Size = New System.Drawing.Size(90, 17)
        Me.chkgrp_1b.TabIndex = 2
        Me.chkgrp_1b.Text = "grp_1b"
        Me.chkgrp_1b.UseVisualStyleBackColor = True
        '
        'chkgrp_1a
        '
        Me.chkgrp_1a.BackColor = System.Drawing.SystemColors.Control
        Me.chkgrp_1a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkgrp_1a.Location = New System.Drawing.Point(12, 12)
        Me.chkgrp_1a.Name = "chkgrp_1a"
        Me.chkgrp_1a.Size = New System.Drawing.Size(66, 17)
        Me.chkgrp_1a.TabIndex = 1
        Me.chkgrp_1a.Text = "grp_1a"
        Me.chkgrp_1a.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(58, 337)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgHuvudlast
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(154, 373)
        Me.Controls.Add(Me.chkOlyckslast)
        Me.Controls.Add(Me.chkIs_stromtryck)
        Me.Controls.Add(Me.chkTemperaturandring)
        Me.Controls.Add(Me.chkLast_pa_bank)
        Me.Controls.Add(Me.chkVind)
        Me.Controls.Add(Me.chkGC_bana)
        Me.Controls.Add(Me.chkgrp_Typfordon_2)
        Me.Controls.Add(Me.chkgrp_Typfordon_1)
        Me.Controls.Add(Me.chkgrp_4)
        Me.Controls.Add(Me.chkgrp_3)
        Me.Controls.Add(Me.chkgrp_2)
        Me.Controls.Add(Me.chkgrp_1b)
        Me.Controls.Add(Me.chkgrp_1a)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgHuvudlast"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Huvudlast"
        Me.ResumeLayout(False)

    End Sub

End Class
