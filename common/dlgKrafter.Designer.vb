<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgKrafter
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

    Friend WithEvents lstKrafter As System.Windows.Forms.ListBox
    Friend WithEvents btnNy As System.Windows.Forms.Button
    Friend WithEvents btnAndra As System.Windows.Forms.Button
    Friend WithEvents btnTaBort As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstKrafter = New System.Windows.Forms.ListBox()
        Me.btnNy = New System.Windows.Forms.Button()
        Me.btnAndra = New System.Windows.Forms.Button()
        Me.btnTaBort = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstKrafter
        '
        Me.lstKrafter.Location = New System.Drawing.Point(12, 12)
        Me.lstKrafter.Name = "lstKrafter"
        Me.lstKrafter.Size = New System.Drawing.Size(360, 200)
        Me.lstKrafter.TabIndex = 0
        '
        'btnNy
        '
        Me.btnNy.Location = New System.Drawing.Point(380, 12)
        Me.btnNy.Name = "btnNy"
        Me.btnNy.Size = New System.Drawing.Size(85, 24)
        Me.btnNy.TabIndex = 1
        Me.btnNy.Text = "Ny..."
        Me.btnNy.UseVisualStyleBackColor = True
        '
        'btnAndra
        '
        Me.btnAndra.Location = New System.Drawing.Point(380, 40)
        Me.btnAndra.Name = "btnAndra"
        Me.btnAndra.Size = New System.Drawing.Size(85, 24)
        Me.btnAndra.TabIndex = 2
        Me.btnAndra.Text = "Ändra..."
        Me.btnAndra.UseVisualStyleBackColor = True
        '
        'btnTaBort
        '
        Me.btnTaBort.Location = New System.Drawing.Point(380, 68)
        Me.btnTaBort.Name = "btnTaBort"
        Me.btnTaBort.Size = New System.Drawing.Size(85, 24)
        Me.btnTaBort.TabIndex = 3
        Me.btnTaBort.Text = "Ta bort"
        Me.btnTaBort.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(380, 188)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 24)
        Me.OKButton.TabIndex = 4
        Me.OKButton.Text = "Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'dlgKrafter
        '
        Me.CancelButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 224)
        Me.Controls.Add(Me.lstKrafter)
        Me.Controls.Add(Me.btnNy)
        Me.Controls.Add(Me.btnAndra)
        Me.Controls.Add(Me.btnTaBort)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "dlgKrafter"
        Me.Text = "Laster"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
