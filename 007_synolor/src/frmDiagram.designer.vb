<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDiagram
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDiagram))
        Me.Pictgrafik = New System.Windows.Forms.PictureBox()
        Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.dlgCommonDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tbToolBar = New System.Windows.Forms.ToolStrip()
        Me.buttonMoment = New System.Windows.Forms.ToolStripButton()
        Me.buttonTvarkraft = New System.Windows.Forms.ToolStripButton()
        Me.buttonMomentTvarkraft = New System.Windows.Forms.ToolStripButton()
        Me.buttonNedbojning = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton()
        Me.PictGrafikHolderPanel = New System.Windows.Forms.Panel()
        CType(Me.Pictgrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbToolBar.SuspendLayout()
        Me.PictGrafikHolderPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pictgrafik
        '
        Me.Pictgrafik.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Pictgrafik.BackColor = System.Drawing.SystemColors.Control
        Me.Pictgrafik.Location = New System.Drawing.Point(3, 3)
        Me.Pictgrafik.Name = "Pictgrafik"
        Me.Pictgrafik.Size = New System.Drawing.Size(654, 489)
        Me.Pictgrafik.TabIndex = 0
        Me.Pictgrafik.TabStop = False
        '
        'imlToolbarIcons
        '
        Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlToolbarIcons.Images.SetKeyName(0, "Print")
        Me.imlToolbarIcons.Images.SetKeyName(1, "Moment")
        Me.imlToolbarIcons.Images.SetKeyName(2, "MomTvar")
        Me.imlToolbarIcons.Images.SetKeyName(3, "Nedbojning")
        Me.imlToolbarIcons.Images.SetKeyName(4, "Tvarkraft")
        '
        'tbToolBar
        '
        Me.tbToolBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonMoment, Me.buttonTvarkraft, Me.buttonMomentTvarkraft, Me.buttonNedbojning, Me.ToolStripSeparator1, Me.buttonPrint})
        Me.tbToolBar.Location = New System.Drawing.Point(0, 0)
        Me.tbToolBar.Name = "tbToolBar"
        Me.tbToolBar.Size = New System.Drawing.Size(684, 25)
        Me.tbToolBar.TabIndex = 2
        Me.tbToolBar.Text = "ToolStrip1"
        '
        'buttonMoment
        '
        Me.buttonMoment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonMoment.Image = CType(resources.GetObject("buttonMoment.Image"), System.Drawing.Image)
        Me.buttonMoment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonMoment.Name = "buttonMoment"
        Me.buttonMoment.Size = New System.Drawing.Size(23, 22)
        Me.buttonMoment.Text = "Momentdiagram"
        '
        'buttonTvarkraft
        '
        Me.buttonTvarkraft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonTvarkraft.Image = CType(resources.GetObject("buttonTvarkraft.Image"), System.Drawing.Image)
        Me.buttonTvarkraft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonTvarkraft.Name = "buttonTvarkraft"
        Me.buttonTvarkraft.Size = New System.Drawing.Size(23, 22)
        Me.buttonTvarkraft.Text = "Tvärkraftsdiagram"
        '
        'buttonMomentTvarkraft
        '
        Me.buttonMomentTvarkraft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonMomentTvarkraft.Image = CType(resources.GetObject("buttonMomentTvarkraft.Image"), System.Drawing.Image)
        Me.buttonMomentTvarkraft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonMomentTvarkraft.Name = "buttonMomentTvarkraft"
        Me.buttonMomentTvarkraft.Size = New System.Drawing.Size(23, 22)
        Me.buttonMomentTvarkraft.Text = "Moment- och tvärkraftsdiagram"
        '
        'buttonNedbojning
        '
        Me.buttonNedbojning.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonNedbojning.Image = CType(resources.GetObject("buttonNedbojning.Image"), System.Drawing.Image)
        Me.buttonNedbojning.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonNedbojning.Name = "buttonNedbojning"
        Me.buttonNedbojning.Size = New System.Drawing.Size(23, 22)
        Me.buttonNedbojning.Text = "Nedböjningsdiagram"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'buttonPrint
        '
        Me.buttonPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPrint.Image = Global.synolor.My.Resources.Resources.Print_11009
        Me.buttonPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonPrint.Name = "buttonPrint"
        Me.buttonPrint.Size = New System.Drawing.Size(23, 22)
        Me.buttonPrint.Text = "Skriv ut"
        '
        'PictGrafikHolderPanel
        '
        Me.PictGrafikHolderPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictGrafikHolderPanel.Controls.Add(Me.Pictgrafik)
        Me.PictGrafikHolderPanel.Location = New System.Drawing.Point(12, 28)
        Me.PictGrafikHolderPanel.Name = "PictGrafikHolderPanel"
        Me.PictGrafikHolderPanel.Size = New System.Drawing.Size(660, 495)
        Me.PictGrafikHolderPanel.TabIndex = 3
        '
        'frmDiagram
        '
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(684, 535)
        Me.Controls.Add(Me.PictGrafikHolderPanel)
        Me.Controls.Add(Me.tbToolBar)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDiagram"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Diagram"
        CType(Me.Pictgrafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbToolBar.ResumeLayout(False)
        Me.tbToolBar.PerformLayout()
        Me.PictGrafikHolderPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pictgrafik As System.Windows.Forms.PictureBox
    Friend WithEvents tbToolBar_Btn0 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbToolBar_Btn1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbToolBar_Btn2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbToolBar_Btn3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbToolBar_Btn5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents dlgCommonDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents imlToolbarIcons As System.Windows.Forms.ImageList
    Friend WithEvents tbToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents buttonMoment As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonTvarkraft As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonMomentTvarkraft As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonNedbojning As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictGrafikHolderPanel As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
