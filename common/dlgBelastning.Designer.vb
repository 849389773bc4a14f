<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBelastning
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

    Friend WithEvents txtBelastning As System.Windows.Forms.TextBox
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtBelastning = New System.Windows.Forms.TextBox()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtBelastning
        '
        Me.txtBelastning.Location = New System.Drawing.Point(12, 12)
        Me.txtBelastning.Name = "txtBelastning"
        Me.txtBelastning.Size = New System.Drawing.Size(560, 360)
        Me.txtBelastning.TabIndex = 0
        Me.txtBelastning.Multiline = True
        Me.txtBelastning.ReadOnly = True
        Me.txtBelastning.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBelastning.WordWrap = False
        Me.txtBelastning.Font = New System.Drawing.Font("Courier New", 8.25!)
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(396, 380)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(85, 24)
        Me.btnBacka.TabIndex = 1
        Me.btnBacka.Text = "< Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(487, 380)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 24)
        Me.OKButton.TabIndex = 2
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgBelastning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 416)
        Me.Controls.Add(Me.txtBelastning)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "dlgBelastning"
        Me.Text = "Lastkombination, last och krafter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
