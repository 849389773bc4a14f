<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFaltLengder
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
        Me.GridEdit = New clsGridViewEdit()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        CType(Me.GridEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridEdit
        '
        Me.GridEdit.Location = New System.Drawing.Point(12, 12)
        Me.GridEdit.Name = "GridEdit"
        Me.GridEdit.Size = New System.Drawing.Size(200, 220)
        Me.GridEdit.TabIndex = 0
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(112, 244)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(100, 25)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(6, 244)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(100, 25)
        Me.btnBacka.TabIndex = 2
        Me.btnBacka.Text = "< Föregående"
        '
        'dlgFaltLengder
        '
        Me.ClientSize = New System.Drawing.Size(224, 281)
        Me.Controls.Add(Me.GridEdit)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnBacka)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgFaltLengder"
        Me.ShowInTaskbar = False
        Me.Text = "Fältlängder"
        CType(Me.GridEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents GridEdit As clsGridViewEdit
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
End Class
