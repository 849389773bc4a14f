<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBelastning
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
        Me.txtBelastning = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtBelastning
        '
        Me.txtBelastning.Location = New System.Drawing.Point(12, 12)
        Me.txtBelastning.Name = "txtBelastning"
        Me.txtBelastning.Size = New System.Drawing.Size(596, 380)
        Me.txtBelastning.TabIndex = 0
        Me.txtBelastning.Multiline = True
        Me.txtBelastning.ReadOnly = True
        Me.txtBelastning.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBelastning.WordWrap = False
        Me.txtBelastning.Font = New System.Drawing.Font("Courier New", 9.0!)
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(518, 403)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(90, 25)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        '
        'dlgBelastning
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(620, 440)
        Me.Controls.Add(Me.txtBelastning)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgBelastning"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Lastkombination/Last/Krafter"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtBelastning As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
