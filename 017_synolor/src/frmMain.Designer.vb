<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.mnuArkiv = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Information = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp_Om = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp_Arende = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHjalp_Användarmanual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHjalp_Licens = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Guiden = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndata_Grunddata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_BetongOchArmering = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Ytlaster = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_LäggTillYtlast = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuResultat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Rapport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuResultat_KopieraTillKlippbordet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.buttonOpen = New System.Windows.Forms.ToolStripButton()
        Me.buttonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonGuiden = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonYtlast = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusFilePath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pictGrafik = New System.Windows.Forms.PictureBox()
        Me.mnuArkiv_OpenRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'mnuArkiv
        '
        Me.mnuArkiv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv_New, Me.mnuArkiv_Open, Me.mnuArkiv_OpenRecent, Me.ToolStripSeparator1, Me.mnuArkiv_Information, Me.ToolStripSeparator2, Me.mnuArkiv_Save, Me.mnuArkiv_SaveAs, Me.ToolStripSeparator3, Me.mnuArkiv_Exit})
        Me.mnuArkiv.Name = "mnuArkiv"
        Me.mnuArkiv.Size = New System.Drawing.Size(46, 20)
        Me.mnuArkiv.Text = "Arkiv"
        '
        'mnuArkiv_New
        '
        Me.mnuArkiv_New.Image = My.Resources.Resources.NewFile_6276
        Me.mnuArkiv_New.Name = "mnuArkiv_New"
        Me.mnuArkiv_New.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuArkiv_New.Size = New System.Drawing.Size(183, 22)
        Me.mnuArkiv_New.Text = "Ny..."
        '
        'mnuArkiv_Open
        '
        Me.mnuArkiv_Open.Image = My.Resources.Resources.Open_6529
        Me.mnuArkiv_Open.Name = "mnuArkiv_Open"
        Me.mnuArkiv_Open.Size = New System.Drawing.Size(183, 22)
        Me.mnuArkiv_Open.Text = "Öppna..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(180, 6)
        '
        'mnuArkiv_Information
        '
        Me.mnuArkiv_Information.Image = My.Resources.Resources.Information_blue_6227_16x16_exp
        Me.mnuArkiv_Information.Name = "mnuArkiv_Information"
        Me.mnuArkiv_Information.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuArkiv_Information.Size = New System.Drawing.Size(183, 22)
        Me.mnuArkiv_Information.Text = "Information..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(180, 6)
        '
        'mnuArkiv_Save
        '
        Me.mnuArkiv_Save.Image = My.Resources.Resources.Save_6530
        Me.mnuArkiv_Save.Name = "mnuArkiv_Save"
        Me.mnuArkiv_Save.Size = New System.Drawing.Size(183, 22)
        Me.mnuArkiv_Save.Text = "Spara..."
        '
        'mnuArkiv_SaveAs
        '
        Me.mnuArkiv_SaveAs.Name = "mnuArkiv_SaveAs"
        Me.mnuArkiv_SaveAs.Size = New System.Drawing.Size(183, 22)
        Me.mnuArkiv_SaveAs.Text = "Spara som..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(180, 6)
        '
        'mnuArkiv_Exit
        '
        Me.mnuArkiv_Exit.Image = My.Resources.Resources.Close_16xLG
        Me.mnuArkiv_Exit.Name = "mnuArkiv_Exit"
        Me.mnuArkiv_Exit.Size = New System.Drawing.Size(183, 22)
        Me.mnuArkiv_Exit.Text = "Avsluta..."
        '
        'mnuHjalp
        '
        Me.mnuHjalp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHjalp_Om, Me.mnuHjalp_Arende, Me.ToolStripSeparator7, Me.mnuHjalp_Användarmanual, Me.ToolStripSeparator8, Me.mnuHjalp_Licens})
        Me.mnuHjalp.Name = "mnuHjalp"
        Me.mnuHjalp.Size = New System.Drawing.Size(47, 20)
        Me.mnuHjalp.Text = "Hjälp"
        '
        'mnuHjalp_Om
        '
        Me.mnuHjalp_Om.Image = My.Resources.Resources.Information_blue_6227_16x16_exp
        Me.mnuHjalp_Om.Name = "mnuHjalp_Om"
        Me.mnuHjalp_Om.Size = New System.Drawing.Size(174, 22)
        Me.mnuHjalp_Om.Text = "Om..."
        '
        'mnuHjalp_Arende
        '
        Me.mnuHjalp_Arende.Name = "mnuHjalp_Arende"
        Me.mnuHjalp_Arende.Size = New System.Drawing.Size(174, 22)
        Me.mnuHjalp_Arende.Text = "Ärende..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(171, 6)
        '
        'mnuHjalp_Användarmanual
        '
        Me.mnuHjalp_Användarmanual.Image = My.Resources.Resources.DynamicHelp_5659
        Me.mnuHjalp_Användarmanual.Name = "mnuHjalp_Användarmanual"
        Me.mnuHjalp_Användarmanual.Size = New System.Drawing.Size(174, 22)
        Me.mnuHjalp_Användarmanual.Text = "Användarmanual..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(171, 6)
        '
        'mnuHjalp_Licens
        '
        Me.mnuHjalp_Licens.Image = My.Resources.Resources.UniqueKey_8270
        Me.mnuHjalp_Licens.Name = "mnuHjalp_Licens"
        Me.mnuHjalp_Licens.Size = New System.Drawing.Size(174, 22)
        Me.mnuHjalp_Licens.Text = "Licens..."
        '
        'mnuIndata
        '
        Me.mnuIndata.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndata_Guiden, Me.ToolStripSeparator10, Me.mnuIndata_Grunddata, Me.mnuIndata_BetongOchArmering, Me.mnuIndata_Ytlaster, Me.mnuIndata_LäggTillYtlast})
        Me.mnuIndata.Name = "mnuIndata"
        Me.mnuIndata.Size = New System.Drawing.Size(52, 20)
        Me.mnuIndata.Text = "&Indata"
        '
        'mnuIndata_Guiden
        '
        Me.mnuIndata_Guiden.Name = "mnuIndata_Guiden"
        Me.mnuIndata_Guiden.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuIndata_Guiden.Size = New System.Drawing.Size(236, 22)
        Me.mnuIndata_Guiden.Text = "&Guiden..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(233, 6)
        '
        'mnuIndata_Grunddata
        '
        Me.mnuIndata_Grunddata.Name = "mnuIndata_Grunddata"
        Me.mnuIndata_Grunddata.Size = New System.Drawing.Size(236, 22)
        Me.mnuIndata_Grunddata.Text = "Grunddata..."
        '
        'mnuIndata_BetongOchArmering
        '
        Me.mnuIndata_BetongOchArmering.Name = "mnuIndata_BetongOchArmering"
        Me.mnuIndata_BetongOchArmering.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.mnuIndata_BetongOchArmering.Size = New System.Drawing.Size(236, 22)
        Me.mnuIndata_BetongOchArmering.Text = "Betong och armering..."
        '
        'mnuIndata_Ytlaster
        '
        Me.mnuIndata_Ytlaster.Name = "mnuIndata_Ytlaster"
        Me.mnuIndata_Ytlaster.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.mnuIndata_Ytlaster.Size = New System.Drawing.Size(236, 22)
        Me.mnuIndata_Ytlaster.Text = "Ytlaster..."
        '
        'mnuIndata_LäggTillYtlast
        '
        Me.mnuIndata_LäggTillYtlast.Name = "mnuIndata_LäggTillYtlast"
        Me.mnuIndata_LäggTillYtlast.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.mnuIndata_LäggTillYtlast.Size = New System.Drawing.Size(236, 22)
        Me.mnuIndata_LäggTillYtlast.Text = "Lägg till ytlast..."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv, Me.mnuIndata, Me.mnuResultat, Me.mnuHjalp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(514, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuResultat
        '
        Me.mnuResultat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResultat_Rapport, Me.ToolStripSeparator9, Me.mnuResultat_KopieraTillKlippbordet})
        Me.mnuResultat.Name = "mnuResultat"
        Me.mnuResultat.Size = New System.Drawing.Size(61, 20)
        Me.mnuResultat.Text = "Resultat"
        '
        'mnuResultat_Rapport
        '
        Me.mnuResultat_Rapport.Image = My.Resources.Resources.PrintPreviewDialogControl_699
        Me.mnuResultat_Rapport.Name = "mnuResultat_Rapport"
        Me.mnuResultat_Rapport.Size = New System.Drawing.Size(236, 22)
        Me.mnuResultat_Rapport.Text = "Rapport..."
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(233, 6)
        '
        'mnuResultat_KopieraTillKlippbordet
        '
        Me.mnuResultat_KopieraTillKlippbordet.Image = My.Resources.Resources.Copy_6524
        Me.mnuResultat_KopieraTillKlippbordet.Name = "mnuResultat_KopieraTillKlippbordet"
        Me.mnuResultat_KopieraTillKlippbordet.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuResultat_KopieraTillKlippbordet.Size = New System.Drawing.Size(236, 22)
        Me.mnuResultat_KopieraTillKlippbordet.Text = "Kopiera till klippbordet"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.buttonOpen, Me.buttonSave, Me.ToolStripSeparator4, Me.buttonPrint, Me.ToolStripSeparator5, Me.buttonGuiden, Me.ToolStripSeparator6, Me.buttonYtlast})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(514, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.NewFile_6276
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Ny"
        '
        'buttonOpen
        '
        Me.buttonOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonOpen.Image = My.Resources.Resources.Open_6529
        Me.buttonOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonOpen.Name = "buttonOpen"
        Me.buttonOpen.Size = New System.Drawing.Size(23, 22)
        Me.buttonOpen.Text = "Öppna indatafil"
        '
        'buttonSave
        '
        Me.buttonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonSave.Image = My.Resources.Resources.Save_6530
        Me.buttonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonSave.Name = "buttonSave"
        Me.buttonSave.Size = New System.Drawing.Size(23, 22)
        Me.buttonSave.Text = "Spara indatafil"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'buttonGuiden
        '
        Me.buttonGuiden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonGuiden.Image = CType(resources.GetObject("buttonGuiden.Image"), System.Drawing.Image)
        Me.buttonGuiden.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonGuiden.Name = "buttonGuiden"
        Me.buttonGuiden.Size = New System.Drawing.Size(23, 22)
        Me.buttonGuiden.Text = "Guiden"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'buttonYtlast
        '
        Me.buttonYtlast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonYtlast.Image = CType(resources.GetObject("buttonYtlast.Image"), System.Drawing.Image)
        Me.buttonYtlast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonYtlast.Name = "buttonYtlast"
        Me.buttonYtlast.Size = New System.Drawing.Size(23, 22)
        Me.buttonYtlast.Text = "Lägg till ytlast"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusFilePath, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 480)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(514, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statusFilePath
        '
        Me.statusFilePath.Name = "statusFilePath"
        Me.statusFilePath.Size = New System.Drawing.Size(121, 17)
        Me.statusFilePath.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(121, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'pictGrafik
        '
        Me.pictGrafik.Location = New System.Drawing.Point(12, 52)
        Me.pictGrafik.Name = "pictGrafik"
        Me.pictGrafik.Size = New System.Drawing.Size(491, 416)
        Me.pictGrafik.TabIndex = 2
        Me.pictGrafik.TabStop = False
        '
        'mnuArkiv_OpenRecent
        '
        Me.mnuArkiv_OpenRecent.Name = "mnuArkiv_OpenRecent"
        Me.mnuArkiv_OpenRecent.Size = New System.Drawing.Size(183, 22)
        Me.mnuArkiv_OpenRecent.Text = "Öppna senaste..."
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 502)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.pictGrafik)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuArkiv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp_Om As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp_Arende As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Guiden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArkiv_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArkiv_Information As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArkiv_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents buttonOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonGuiden As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statusFilePath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pictGrafik As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuResultat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Rapport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHjalp_Användarmanual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHjalp_Licens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Grunddata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_BetongOchArmering As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Ytlaster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_LäggTillYtlast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents buttonYtlast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuResultat_KopieraTillKlippbordet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_OpenRecent As System.Windows.Forms.ToolStripMenuItem

End Class
