<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiagram
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            cyraDex.frm.MeSetSize(Me)
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents PictGrafik As System.Windows.Forms.PictureBox
    Friend WithEvents tbToolBar_Btn0 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbToolBar_Btn1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbToolBar_Btn3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents dlgCommonDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents imlToolbarIcons As System.Windows.Forms.ImageList
	Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents buttonMax As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonMin As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBoxHolderPanel As Panel
#End Region
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiagram))
        Me.PictGrafik = New System.Windows.Forms.PictureBox
        Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.dlgCommonDialog = New System.Windows.Forms.OpenFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.buttonMax = New System.Windows.Forms.ToolStripButton
        Me.buttonMin = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton
        Me.PictureBoxHolderPanel = New System.Windows.Forms.Panel
        CType(Me.PictGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.PictureBoxHolderPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictGrafik
        '
        Me.PictGrafik.BackColor = System.Drawing.SystemColors.Control
        Me.PictGrafik.Location = New System.Drawing.Point(3, 3)
        Me.PictGrafik.Name = "PictGrafik"
        Me.PictGrafik.Size = New System.Drawing.Size(654, 489)
        Me.PictGrafik.TabIndex = 0
        Me.PictGrafik.TabStop = False
        '
        'imlToolbarIcons
        '
        Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlToolbarIcons.Images.SetKeyName(0, "New")
        Me.imlToolbarIcons.Images.SetKeyName(1, "Open")
        Me.imlToolbarIcons.Images.SetKeyName(2, "Max")
        Me.imlToolbarIcons.Images.SetKeyName(3, "Min")
        Me.imlToolbarIcons.Images.SetKeyName(4, "Save")
        Me.imlToolbarIcons.Images.SetKeyName(5, "Print")
        Me.imlToolbarIcons.Images.SetKeyName(6, "Guiden")
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonMax, Me.buttonMin, Me.ToolStripSeparator1, Me.buttonPrint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(684, 25)
        Me.ToolStrip1.TabIndex = 2
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'buttonMax
        '
        Me.buttonMax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonMax.Image = CType(resources.GetObject("buttonMax.Image"), System.Drawing.Image)
        Me.buttonMax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonMax.Name = "buttonMax"
        Me.buttonMax.Size = New System.Drawing.Size(23, 22)
        Me.buttonMax.Text = "Max pålkrafter"
        '
        'buttonMin
        '
        Me.buttonMin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonMin.Image = CType(resources.GetObject("buttonMin.Image"), System.Drawing.Image)
        Me.buttonMin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonMin.Name = "buttonMin"
        Me.buttonMin.Size = New System.Drawing.Size(23, 22)
        Me.buttonMin.Text = "Min pålkrafter"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'buttonPrint
        '
        Me.buttonPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPrint.Image = My.Resources.Resources.Print_11009
        Me.buttonPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonPrint.Name = "buttonPrint"
        Me.buttonPrint.Size = New System.Drawing.Size(23, 22)
        Me.buttonPrint.Text = "Skriv ut"
        '
        'PictureBoxHolderPanel
        '
        Me.PictureBoxHolderPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureBoxHolderPanel.Controls.Add(Me.PictGrafik)
        Me.PictureBoxHolderPanel.Location = New System.Drawing.Point(12, 28)
        Me.PictureBoxHolderPanel.Name = "PictureBoxHolderPanel"
        Me.PictureBoxHolderPanel.Size = New System.Drawing.Size(660, 495)
        Me.PictureBoxHolderPanel.TabIndex = 3
        '
        'frmDiagram
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(684, 535)
        Me.Controls.Add(Me.PictureBoxHolderPanel)
        Me.Controls.Add(Me.ToolStrip1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDiagram"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Max/Min pålkrafter"
        CType(Me.PictGrafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PictureBoxHolderPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
