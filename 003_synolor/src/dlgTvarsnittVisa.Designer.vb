<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTvarsnittVisa
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pictGrafik = New System.Windows.Forms.PictureBox()
        Me.OKButton = New System.Windows.Forms.Button()
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pictGrafik
        '
        Me.pictGrafik.BackColor = System.Drawing.Color.White
        Me.pictGrafik.Location = New System.Drawing.Point(12, 12)
        Me.pictGrafik.Name = "pictGrafik"
        Me.pictGrafik.Size = New System.Drawing.Size(360, 300)
        Me.pictGrafik.TabStop = False
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(287, 322)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 25)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "Stäng"
        '
        'dlgTvarsnittVisa
        '
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(384, 359)
        Me.Controls.Add(Me.pictGrafik)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTvarsnittVisa"
        Me.ShowInTaskbar = False
        Me.Text = "Tvärsnitt"
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents pictGrafik As System.Windows.Forms.PictureBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
