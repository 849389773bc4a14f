<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class lstNyttigaLaster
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

    Friend WithEvents listLaster As System.Windows.Forms.ListView
    Friend WithEvents colLast As System.Windows.Forms.ColumnHeader
    Friend WithEvents colq As System.Windows.Forms.ColumnHeader
    Friend WithEvents colpsi0 As System.Windows.Forms.ColumnHeader
    Friend WithEvents colpsi1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents colpsi2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnStang As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.listLaster = New System.Windows.Forms.ListView
        Me.colLast = New System.Windows.Forms.ColumnHeader
        Me.colq = New System.Windows.Forms.ColumnHeader
        Me.colpsi0 = New System.Windows.Forms.ColumnHeader
        Me.colpsi1 = New System.Windows.Forms.ColumnHeader
        Me.colpsi2 = New System.Windows.Forms.ColumnHeader
        Me.btnStang = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'listLaster
        '
        Me.listLaster.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colLast, Me.colq, Me.colpsi0, Me.colpsi1, Me.colpsi2})
        Me.listLaster.FullRowSelect = True
        Me.listLaster.Location = New System.Drawing.Point(12, 12)
        Me.listLaster.Name = "listLaster"
        Me.listLaster.Size = New System.Drawing.Size(500, 420)
        Me.listLaster.TabIndex = 0
        Me.listLaster.View = System.Windows.Forms.View.Details
        '
        'colLast
        '
        Me.colLast.Text = "Nyttig last"
        Me.colLast.Width = 260
        '
        'colq
        '
        Me.colq.Text = "q [kN/m²]"
        Me.colq.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colq.Width = 70
        '
        'colpsi0
        '
        Me.colpsi0.Text = "Ψ0"
        Me.colpsi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colpsi0.Width = 50
        '
        'colpsi1
        '
        Me.colpsi1.Text = "Ψ1"
        Me.colpsi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colpsi1.Width = 50
        '
        'colpsi2
        '
        Me.colpsi2.Text = "Ψ2"
        Me.colpsi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.colpsi2.Width = 50
        '
        'btnStang
        '
        Me.btnStang.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStang.Location = New System.Drawing.Point(437, 440)
        Me.btnStang.Name = "btnStang"
        Me.btnStang.Size = New System.Drawing.Size(75, 23)
        Me.btnStang.TabIndex = 1
        Me.btnStang.Text = "Stäng"
        '
        'lstNyttigaLaster
        '
        Me.CancelButton = Me.btnStang
        Me.ClientSize = New System.Drawing.Size(524, 475)
        Me.Controls.Add(Me.listLaster)
        Me.Controls.Add(Me.btnStang)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "lstNyttigaLaster"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Nyttiga laster"
        Me.ResumeLayout(False)

    End Sub

End Class
