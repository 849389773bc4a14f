<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgProfil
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
        Me.lstData = New System.Windows.Forms.ListView()
        Me.colStorhet = New System.Windows.Forms.ColumnHeader()
        Me.colVarde = New System.Windows.Forms.ColumnHeader()
        Me.colEnhet = New System.Windows.Forms.ColumnHeader()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstData
        '
        Me.lstData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colStorhet, Me.colVarde, Me.colEnhet})
        Me.lstData.FullRowSelect = True
        Me.lstData.Location = New System.Drawing.Point(12, 12)
        Me.lstData.Name = "lstData"
        Me.lstData.Size = New System.Drawing.Size(360, 390)
        Me.lstData.TabIndex = 0
        Me.lstData.View = System.Windows.Forms.View.Details
        '
        'colStorhet
        '
        Me.colStorhet.Text = "Storhet"
        Me.colStorhet.Width = 190
        '
        'colVarde
        '
        Me.colVarde.Text = "Värde"
        Me.colVarde.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colVarde.Width = 80
        '
        'colEnhet
        '
        Me.colEnhet.Text = "Enhet"
        Me.colEnhet.Width = 80
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(287, 412)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 25)
        Me.OKButton.TabIndex = 1
        Me.OKButton.Text = "OK"
        '
        'dlgProfil
        '
        Me.AcceptButton = Me.OKButton
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(384, 449)
        Me.Controls.Add(Me.lstData)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgProfil"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sektionsdata"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents lstData As System.Windows.Forms.ListView
    Friend WithEvents colStorhet As System.Windows.Forms.ColumnHeader
    Friend WithEvents colVarde As System.Windows.Forms.ColumnHeader
    Friend WithEvents colEnhet As System.Windows.Forms.ColumnHeader
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
