<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgKrafter
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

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
        Me.lstKrafter.Size = New System.Drawing.Size(300, 236)
        Me.lstKrafter.TabIndex = 0
        '
        'btnNy
        '
        Me.btnNy.Location = New System.Drawing.Point(322, 12)
        Me.btnNy.Name = "btnNy"
        Me.btnNy.Size = New System.Drawing.Size(96, 25)
        Me.btnNy.TabIndex = 1
        Me.btnNy.Text = "Ny..."
        '
        'btnAndra
        '
        Me.btnAndra.Location = New System.Drawing.Point(322, 43)
        Me.btnAndra.Name = "btnAndra"
        Me.btnAndra.Size = New System.Drawing.Size(96, 25)
        Me.btnAndra.TabIndex = 2
        Me.btnAndra.Text = "Ändra..."
        '
        'btnTaBort
        '
        Me.btnTaBort.Location = New System.Drawing.Point(322, 74)
        Me.btnTaBort.Name = "btnTaBort"
        Me.btnTaBort.Size = New System.Drawing.Size(96, 25)
        Me.btnTaBort.TabIndex = 3
        Me.btnTaBort.Text = "Ta bort"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(322, 223)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(90, 25)
        Me.OKButton.TabIndex = 4
        Me.OKButton.Text = "OK"
        '
        'dlgKrafter
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(430, 260)
        Me.Controls.Add(Me.lstKrafter)
        Me.Controls.Add(Me.btnNy)
        Me.Controls.Add(Me.btnAndra)
        Me.Controls.Add(Me.btnTaBort)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgKrafter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Laster"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lstKrafter As System.Windows.Forms.ListBox
    Friend WithEvents btnNy As System.Windows.Forms.Button
    Friend WithEvents btnAndra As System.Windows.Forms.Button
    Friend WithEvents btnTaBort As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
