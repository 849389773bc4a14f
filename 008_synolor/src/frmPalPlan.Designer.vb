<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPalPlan
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Pictgrafik As System.Windows.Forms.PictureBox

    Friend WithEvents tbToolBar_Btn0 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbToolBar_Btn1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents chkxykrd As System.Windows.Forms.CheckBox
    Friend WithEvents dlgCommonDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents imlToolbarIcons As System.Windows.Forms.ImageList
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents BottomToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents TopToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents RightToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents LeftToolStripPanel As System.Windows.Forms.ToolStripPanel
    Friend WithEvents ContentPanel As System.Windows.Forms.ToolStripContentPanel
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents buttonCopy As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictgrafikHolderPanel As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPalPlan))
        Me.Pictgrafik = New System.Windows.Forms.PictureBox()
        Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.chkxykrd = New System.Windows.Forms.CheckBox()
        Me.dlgCommonDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.BottomToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.TopToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.RightToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.LeftToolStripPanel = New System.Windows.Forms.ToolStripPanel()
        Me.ContentPanel = New System.Windows.Forms.ToolStripContentPanel()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.buttonCopy = New System.Windows.Forms.ToolStripButton()
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton()
        Me.PictgrafikHolderPanel = New System.Windows.Forms.Panel()
        CType(Me.Pictgrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.PictgrafikHolderPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pictgrafik
        '
        Me.Pictgrafik.BackColor = System.Drawing.SystemColors.Control
        Me.Pictgrafik.Location = New System.Drawing.Point(0, 3)
        Me.Pictgrafik.Name = "Pictgrafik"
        Me.Pictgrafik.Size = New System.Drawing.Size(289, 166)
        Me.Pictgrafik.TabIndex = 0
        Me.Pictgrafik.TabStop = False
        '
        'imlToolbarIcons
        '
        Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlToolbarIcons.Images.SetKeyName(0, "New")
        Me.imlToolbarIcons.Images.SetKeyName(1, "Open")
        Me.imlToolbarIcons.Images.SetKeyName(2, "Save")
        Me.imlToolbarIcons.Images.SetKeyName(3, "Print")
        Me.imlToolbarIcons.Images.SetKeyName(4, "Copy")
        Me.imlToolbarIcons.Images.SetKeyName(5, "Paste")
        Me.imlToolbarIcons.Images.SetKeyName(6, "Inlaggning")
        Me.imlToolbarIcons.Images.SetKeyName(7, "Settings")
        '
        'chkxykrd
        '
        Me.chkxykrd.BackColor = System.Drawing.SystemColors.Control
        Me.chkxykrd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkxykrd.Location = New System.Drawing.Point(61, 2)
        Me.chkxykrd.Name = "chkxykrd"
        Me.chkxykrd.Size = New System.Drawing.Size(66, 23)
        Me.chkxykrd.TabIndex = 2
        Me.chkxykrd.Text = "x/y krd"
        Me.chkxykrd.UseVisualStyleBackColor = True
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
        'BottomToolStripPanel
        '
        Me.BottomToolStripPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomToolStripPanel.Location = New System.Drawing.Point(0, 175)
        Me.BottomToolStripPanel.Name = "BottomToolStripPanel"
        Me.BottomToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.BottomToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.BottomToolStripPanel.Size = New System.Drawing.Size(150, 0)
        '
        'TopToolStripPanel
        '
        Me.TopToolStripPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopToolStripPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopToolStripPanel.Name = "TopToolStripPanel"
        Me.TopToolStripPanel.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.TopToolStripPanel.RowMargin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.TopToolStripPanel.Size = New System.Drawing.Size(150, 25)
        '
        'RightToolStripPanel
        '
        Me.RightToolStripPanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.RightToolStripPanel.Location = New System.Drawing.Point(150, 25)
        Me.RightToolStripPanel.Name = "RightToolStripPanel"
        Me.RightToolStripPanel.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.RightToolStripPanel.RowMargin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.RightToolStripPanel.Size = New System.Drawing.Size(0, 150)
        '
        'LeftToolStripPanel
        '
        Me.LeftToolStripPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.LeftToolStripPanel.Location = New System.Drawing.Point(0, 25)
        Me.LeftToolStripPanel.Name = "LeftToolStripPanel"
        Me.LeftToolStripPanel.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.LeftToolStripPanel.RowMargin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.LeftToolStripPanel.Size = New System.Drawing.Size(0, 150)
        '
        'ContentPanel
        '
        Me.ContentPanel.Size = New System.Drawing.Size(150, 150)
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonCopy, Me.buttonPrint})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(316, 25)
        Me.ToolStrip.TabIndex = 3
        Me.ToolStrip.Text = "ToolStrip1"
        '
        'buttonCopy
        '
        Me.buttonCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonCopy.Image = My.Resources.Resources.Copy_6524
        Me.buttonCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonCopy.Name = "buttonCopy"
        Me.buttonCopy.Size = New System.Drawing.Size(23, 22)
        Me.buttonCopy.Text = "Kopiera"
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
        'PictgrafikHolderPanel
        '
        Me.PictgrafikHolderPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictgrafikHolderPanel.Controls.Add(Me.Pictgrafik)
        Me.PictgrafikHolderPanel.Location = New System.Drawing.Point(12, 31)
        Me.PictgrafikHolderPanel.Name = "PictgrafikHolderPanel"
        Me.PictgrafikHolderPanel.Size = New System.Drawing.Size(292, 172)
        Me.PictgrafikHolderPanel.TabIndex = 4
        '
        'frmPalPlan
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(316, 215)
        Me.Controls.Add(Me.PictgrafikHolderPanel)
        Me.Controls.Add(Me.chkxykrd)
        Me.Controls.Add(Me.ToolStrip)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPalPlan"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Pålplan"
        CType(Me.Pictgrafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.PictgrafikHolderPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
