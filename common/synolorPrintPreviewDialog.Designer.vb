<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class synolorPrintPreviewDialog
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

    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents buttonSkrivUt As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonStang As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelSidor As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.buttonSkrivUt = New System.Windows.Forms.ToolStripButton()
        Me.buttonStang = New System.Windows.Forms.ToolStripButton()
        Me.panelSidor = New System.Windows.Forms.FlowLayoutPanel()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonSkrivUt, Me.buttonStang})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(800, 25)
        Me.ToolStrip1.TabIndex = 0
        '
        'buttonSkrivUt
        '
        Me.buttonSkrivUt.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonSkrivUt.Name = "buttonSkrivUt"
        Me.buttonSkrivUt.Text = "Skriv ut"
        '
        'buttonStang
        '
        Me.buttonStang.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonStang.Name = "buttonStang"
        Me.buttonStang.Text = "Stäng"
        '
        'panelSidor
        '
        Me.panelSidor.AutoScroll = True
        Me.panelSidor.BackColor = System.Drawing.Color.DimGray
        Me.panelSidor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelSidor.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.panelSidor.Location = New System.Drawing.Point(0, 25)
        Me.panelSidor.Name = "panelSidor"
        Me.panelSidor.Size = New System.Drawing.Size(800, 675)
        Me.panelSidor.TabIndex = 1
        Me.panelSidor.WrapContents = False
        '
        'synolorPrintPreviewDialog
        '
        Me.ClientSize = New System.Drawing.Size(800, 700)
        Me.Controls.Add(Me.panelSidor)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "synolorPrintPreviewDialog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Förhandsgranska"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
