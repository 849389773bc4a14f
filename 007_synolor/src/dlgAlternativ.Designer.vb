<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAlternativ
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

    Friend WithEvents lblDx As System.Windows.Forms.Label
    Friend WithEvents edtDx As System.Windows.Forms.TextBox
    Friend WithEvents lblDz As System.Windows.Forms.Label
    Friend WithEvents edtDz As System.Windows.Forms.TextBox
    Friend WithEvents chkAuto As System.Windows.Forms.CheckBox
    Friend WithEvents chkGrid As System.Windows.Forms.CheckBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblDx = New System.Windows.Forms.Label()
        Me.edtDx = New System.Windows.Forms.TextBox()
        Me.lblDz = New System.Windows.Forms.Label()
        Me.edtDz = New System.Windows.Forms.TextBox()
        Me.chkAuto = New System.Windows.Forms.CheckBox()
        Me.chkGrid = New System.Windows.Forms.CheckBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDx
        '
        Me.lblDx.Location = New System.Drawing.Point(12, 15)
        Me.lblDx.Name = "lblDx"
        Me.lblDx.Size = New System.Drawing.Size(150, 13)
        Me.lblDx.TabIndex = 0
        Me.lblDx.Text = "Ritområdets bredd [m]"
        Me.lblDx.AutoSize = True
        '
        'edtDx
        '
        Me.edtDx.Location = New System.Drawing.Point(170, 12)
        Me.edtDx.Name = "edtDx"
        Me.edtDx.Size = New System.Drawing.Size(70, 20)
        Me.edtDx.TabIndex = 1
        Me.edtDx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDz
        '
        Me.lblDz.Location = New System.Drawing.Point(12, 41)
        Me.lblDz.Name = "lblDz"
        Me.lblDz.Size = New System.Drawing.Size(150, 13)
        Me.lblDz.TabIndex = 2
        Me.lblDz.Text = "Ritområdets höjd [m]"
        Me.lblDz.AutoSize = True
        '
        'edtDz
        '
        Me.edtDz.Location = New System.Drawing.Point(170, 38)
        Me.edtDz.Name = "edtDz"
        Me.edtDz.Size = New System.Drawing.Size(70, 20)
        Me.edtDz.TabIndex = 3
        Me.edtDz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkAuto
        '
        Me.chkAuto.Location = New System.Drawing.Point(12, 66)
        Me.chkAuto.Name = "chkAuto"
        Me.chkAuto.Size = New System.Drawing.Size(200, 17)
        Me.chkAuto.TabIndex = 4
        Me.chkAuto.Text = "Automatiskt ritområde"
        Me.chkAuto.UseVisualStyleBackColor = True
        '
        'chkGrid
        '
        Me.chkGrid.Location = New System.Drawing.Point(12, 89)
        Me.chkGrid.Name = "chkGrid"
        Me.chkGrid.Size = New System.Drawing.Size(200, 17)
        Me.chkGrid.TabIndex = 5
        Me.chkGrid.Text = "Rutnät"
        Me.chkGrid.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(155, 115)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 24)
        Me.OKButton.TabIndex = 6
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'dlgAlternativ
        '
        Me.CancelButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(252, 151)
        Me.Controls.Add(Me.lblDx)
        Me.Controls.Add(Me.edtDx)
        Me.Controls.Add(Me.lblDz)
        Me.Controls.Add(Me.edtDz)
        Me.Controls.Add(Me.chkAuto)
        Me.Controls.Add(Me.chkGrid)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "dlgAlternativ"
        Me.Text = "Alternativ"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
