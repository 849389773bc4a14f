<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgFire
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.DiagramButtons = New System.Windows.Forms.ToolStrip()
        Me.btnKopiera = New System.Windows.Forms.ToolStripButton()
        Me.btnPrint = New System.Windows.Forms.ToolStripButton()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DiagramButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'Picture1
        '
        Me.Picture1.Location = New System.Drawing.Point(12, 47)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(243, 195)
        Me.Picture1.TabIndex = 9
        Me.Picture1.TabStop = False
        '
        'DiagramButtons
        '
        Me.DiagramButtons.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnKopiera, Me.btnPrint})
        Me.DiagramButtons.Location = New System.Drawing.Point(0, 0)
        Me.DiagramButtons.Name = "DiagramButtons"
        Me.DiagramButtons.Size = New System.Drawing.Size(284, 25)
        Me.DiagramButtons.TabIndex = 8
        Me.DiagramButtons.Text = "ToolStrip1"
        '
        'btnKopiera
        '
        Me.btnKopiera.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnKopiera.Image = My.Resources.Resources.Copy_6524
        Me.btnKopiera.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnKopiera.Name = "btnKopiera"
        Me.btnKopiera.Size = New System.Drawing.Size(23, 22)
        Me.btnKopiera.Text = "Kopiera"
        '
        'btnPrint
        '
        Me.btnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnPrint.Image = My.Resources.Resources.Print_11009
        Me.btnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(23, 22)
        Me.btnPrint.Text = "Skriv ut"
        '
        'dlgFire
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 261)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.DiagramButtons)
        Me.Name = "dlgFire"
        Me.Text = "dlgFire"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DiagramButtons.ResumeLayout(False)
        Me.DiagramButtons.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Picture1 As Windows.Forms.PictureBox
    Friend WithEvents DiagramButtons As Windows.Forms.ToolStrip
    Friend WithEvents btnKopiera As Windows.Forms.ToolStripButton
    Friend WithEvents btnPrint As Windows.Forms.ToolStripButton
End Class
