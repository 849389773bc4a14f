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
        Me.mnuArkiv_OpenRecent = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.mnuHjalp_Anvandarmanual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHjalp_Licens = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Guiden = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndata_Systemdata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Paltyper = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Palar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Laster = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Lastkombinationer = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuBeräkna = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuBeräkna_KombineradePålkrafter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Rapport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_KraftPerLastOchPale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_KraftPerPaleOchLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Kombinerade_Palkrafter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Kombinerade_Palkrafter_detalj = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Lastkombinering = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOverfor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOverfor_PalplanTillAutocad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOverfor_PalkrafterTillSkv = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.buttonNew = New System.Windows.Forms.ToolStripButton()
        Me.buttonOpen = New System.Windows.Forms.ToolStripButton()
        Me.buttonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonGuiden = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonMaxMinDiagram = New System.Windows.Forms.ToolStripButton()
        Me.buttonMaxMinLista = New System.Windows.Forms.ToolStripButton()
        Me.buttonPalPlan = New System.Windows.Forms.ToolStripButton()
        Me.buttonExcel = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusFilePath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pictGrafik = New System.Windows.Forms.PictureBox()
        Me.checkbox_Palavstand = New System.Windows.Forms.CheckBox()
        Me.PictureBoxHolderPanel = New System.Windows.Forms.Panel()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PictureBoxHolderPanel.SuspendLayout()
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
        'mnuArkiv_OpenRecent
        '
        Me.mnuArkiv_OpenRecent.Name = "mnuArkiv_OpenRecent"
        Me.mnuArkiv_OpenRecent.Size = New System.Drawing.Size(183, 22)
        Me.mnuArkiv_OpenRecent.Text = "Öppna senaste..."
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
        Me.mnuHjalp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHjalp_Om, Me.mnuHjalp_Arende, Me.ToolStripSeparator7, Me.mnuHjalp_Anvandarmanual, Me.ToolStripSeparator8, Me.mnuHjalp_Licens})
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
        'mnuHjalp_Anvandarmanual
        '
        Me.mnuHjalp_Anvandarmanual.Image = My.Resources.Resources.DynamicHelp_5659
        Me.mnuHjalp_Anvandarmanual.Name = "mnuHjalp_Anvandarmanual"
        Me.mnuHjalp_Anvandarmanual.Size = New System.Drawing.Size(174, 22)
        Me.mnuHjalp_Anvandarmanual.Text = "Användarmanual..."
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
        Me.mnuIndata.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndata_Guiden, Me.ToolStripSeparator10, Me.mnuIndata_Systemdata, Me.mnuIndata_Paltyper, Me.mnuIndata_Palar, Me.mnuIndata_Laster, Me.mnuIndata_Lastkombinationer})
        Me.mnuIndata.Name = "mnuIndata"
        Me.mnuIndata.Size = New System.Drawing.Size(52, 20)
        Me.mnuIndata.Text = "&Indata"
        '
        'mnuIndata_Guiden
        '
        Me.mnuIndata_Guiden.Name = "mnuIndata_Guiden"
        Me.mnuIndata_Guiden.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuIndata_Guiden.Size = New System.Drawing.Size(223, 22)
        Me.mnuIndata_Guiden.Text = "&Guiden..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(220, 6)
        '
        'mnuIndata_Systemdata
        '
        Me.mnuIndata_Systemdata.Name = "mnuIndata_Systemdata"
        Me.mnuIndata_Systemdata.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuIndata_Systemdata.Size = New System.Drawing.Size(223, 22)
        Me.mnuIndata_Systemdata.Text = "Systemdata..."
        '
        'mnuIndata_Paltyper
        '
        Me.mnuIndata_Paltyper.Name = "mnuIndata_Paltyper"
        Me.mnuIndata_Paltyper.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuIndata_Paltyper.Size = New System.Drawing.Size(223, 22)
        Me.mnuIndata_Paltyper.Text = "Påltyper..."
        '
        'mnuIndata_Palar
        '
        Me.mnuIndata_Palar.Name = "mnuIndata_Palar"
        Me.mnuIndata_Palar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuIndata_Palar.Size = New System.Drawing.Size(223, 22)
        Me.mnuIndata_Palar.Text = "Pålar..."
        '
        'mnuIndata_Laster
        '
        Me.mnuIndata_Laster.Name = "mnuIndata_Laster"
        Me.mnuIndata_Laster.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuIndata_Laster.Size = New System.Drawing.Size(223, 22)
        Me.mnuIndata_Laster.Text = "Laster..."
        '
        'mnuIndata_Lastkombinationer
        '
        Me.mnuIndata_Lastkombinationer.Name = "mnuIndata_Lastkombinationer"
        Me.mnuIndata_Lastkombinationer.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.mnuIndata_Lastkombinationer.Size = New System.Drawing.Size(223, 22)
        Me.mnuIndata_Lastkombinationer.Text = "Lastkombinationer..."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv, Me.mnuIndata, Me.mnuBeräkna, Me.mnuResultat, Me.mnuOverfor, Me.mnuHjalp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(514, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuBeräkna
        '
        Me.mnuBeräkna.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuBeräkna_KombineradePålkrafter})
        Me.mnuBeräkna.Name = "mnuBeräkna"
        Me.mnuBeräkna.Size = New System.Drawing.Size(61, 20)
        Me.mnuBeräkna.Text = "Beräkna"
        '
        'mnuBeräkna_KombineradePålkrafter
        '
        Me.mnuBeräkna_KombineradePålkrafter.Name = "mnuBeräkna_KombineradePålkrafter"
        Me.mnuBeräkna_KombineradePålkrafter.Size = New System.Drawing.Size(207, 22)
        Me.mnuBeräkna_KombineradePålkrafter.Text = "Kombinerade pålkrafter..."
        '
        'mnuResultat
        '
        Me.mnuResultat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResultat_Rapport, Me.mnuResultat_KraftPerLastOchPale, Me.mnuResultat_KraftPerPaleOchLast, Me.mnuResultat_Kombinerade_Palkrafter, Me.mnuResultat_Kombinerade_Palkrafter_detalj, Me.mnuResultat_Lastkombinering})
        Me.mnuResultat.Name = "mnuResultat"
        Me.mnuResultat.Size = New System.Drawing.Size(61, 20)
        Me.mnuResultat.Text = "Resultat"
        '
        'mnuResultat_Rapport
        '
        Me.mnuResultat_Rapport.Image = My.Resources.Resources.PrintPreviewDialogControl_699
        Me.mnuResultat_Rapport.Name = "mnuResultat_Rapport"
        Me.mnuResultat_Rapport.Size = New System.Drawing.Size(239, 22)
        Me.mnuResultat_Rapport.Text = "Rapport"
        '
        'mnuResultat_KraftPerLastOchPale
        '
        Me.mnuResultat_KraftPerLastOchPale.Name = "mnuResultat_KraftPerLastOchPale"
        Me.mnuResultat_KraftPerLastOchPale.Size = New System.Drawing.Size(239, 22)
        Me.mnuResultat_KraftPerLastOchPale.Text = "Kraft per last och påle..."
        '
        'mnuResultat_KraftPerPaleOchLast
        '
        Me.mnuResultat_KraftPerPaleOchLast.Name = "mnuResultat_KraftPerPaleOchLast"
        Me.mnuResultat_KraftPerPaleOchLast.Size = New System.Drawing.Size(239, 22)
        Me.mnuResultat_KraftPerPaleOchLast.Text = "Kraft per påle och last..."
        '
        'mnuResultat_Kombinerade_Palkrafter
        '
        Me.mnuResultat_Kombinerade_Palkrafter.Name = "mnuResultat_Kombinerade_Palkrafter"
        Me.mnuResultat_Kombinerade_Palkrafter.Size = New System.Drawing.Size(239, 22)
        Me.mnuResultat_Kombinerade_Palkrafter.Text = "Kombinerade pålkrafter..."
        '
        'mnuResultat_Kombinerade_Palkrafter_detalj
        '
        Me.mnuResultat_Kombinerade_Palkrafter_detalj.Name = "mnuResultat_Kombinerade_Palkrafter_detalj"
        Me.mnuResultat_Kombinerade_Palkrafter_detalj.Size = New System.Drawing.Size(239, 22)
        Me.mnuResultat_Kombinerade_Palkrafter_detalj.Text = "Kombinerade pålkrafter detaj...."
        '
        'mnuResultat_Lastkombinering
        '
        Me.mnuResultat_Lastkombinering.Name = "mnuResultat_Lastkombinering"
        Me.mnuResultat_Lastkombinering.Size = New System.Drawing.Size(239, 22)
        Me.mnuResultat_Lastkombinering.Text = "Lastkombinationer..."
        '
        'mnuOverfor
        '
        Me.mnuOverfor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOverfor_PalplanTillAutocad, Me.mnuOverfor_PalkrafterTillSkv})
        Me.mnuOverfor.Name = "mnuOverfor"
        Me.mnuOverfor.Size = New System.Drawing.Size(59, 20)
        Me.mnuOverfor.Text = "Överför"
        '
        'mnuOverfor_PalplanTillAutocad
        '
        Me.mnuOverfor_PalplanTillAutocad.Name = "mnuOverfor_PalplanTillAutocad"
        Me.mnuOverfor_PalplanTillAutocad.Size = New System.Drawing.Size(184, 22)
        Me.mnuOverfor_PalplanTillAutocad.Text = "Pålplan till autocad..."
        '
        'mnuOverfor_PalkrafterTillSkv
        '
        Me.mnuOverfor_PalkrafterTillSkv.Name = "mnuOverfor_PalkrafterTillSkv"
        Me.mnuOverfor_PalkrafterTillSkv.Size = New System.Drawing.Size(184, 22)
        Me.mnuOverfor_PalkrafterTillSkv.Text = "Pålkrafter till skv..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonNew, Me.buttonOpen, Me.buttonSave, Me.ToolStripSeparator4, Me.buttonPrint, Me.ToolStripSeparator5, Me.buttonGuiden, Me.ToolStripSeparator6, Me.buttonMaxMinDiagram, Me.buttonMaxMinLista, Me.buttonPalPlan, Me.buttonExcel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(514, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'buttonNew
        '
        Me.buttonNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonNew.Image = My.Resources.Resources.NewFile_6276
        Me.buttonNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonNew.Name = "buttonNew"
        Me.buttonNew.Size = New System.Drawing.Size(23, 22)
        Me.buttonNew.Text = "Ny"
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
        'buttonMaxMinDiagram
        '
        Me.buttonMaxMinDiagram.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonMaxMinDiagram.Image = CType(resources.GetObject("buttonMaxMinDiagram.Image"), System.Drawing.Image)
        Me.buttonMaxMinDiagram.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonMaxMinDiagram.Name = "buttonMaxMinDiagram"
        Me.buttonMaxMinDiagram.Size = New System.Drawing.Size(23, 22)
        Me.buttonMaxMinDiagram.Text = "Max/Min pålkrafter grafik"
        '
        'buttonMaxMinLista
        '
        Me.buttonMaxMinLista.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonMaxMinLista.Image = CType(resources.GetObject("buttonMaxMinLista.Image"), System.Drawing.Image)
        Me.buttonMaxMinLista.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonMaxMinLista.Name = "buttonMaxMinLista"
        Me.buttonMaxMinLista.Size = New System.Drawing.Size(23, 22)
        Me.buttonMaxMinLista.Text = "Max/Min pålkrafter lista"
        '
        'buttonPalPlan
        '
        Me.buttonPalPlan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPalPlan.Image = CType(resources.GetObject("buttonPalPlan.Image"), System.Drawing.Image)
        Me.buttonPalPlan.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonPalPlan.Name = "buttonPalPlan"
        Me.buttonPalPlan.Size = New System.Drawing.Size(23, 22)
        Me.buttonPalPlan.Text = "Pålplan"
        '
        'buttonExcel
        '
        Me.buttonExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonExcel.Image = My.Resources.Resources.ShowGridPane_281
        Me.buttonExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonExcel.Name = "buttonExcel"
        Me.buttonExcel.Size = New System.Drawing.Size(23, 22)
        Me.buttonExcel.Text = "Kombinerade pålkrafter till klippbordet"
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
        Me.statusFilePath.Size = New System.Drawing.Size(120, 17)
        Me.statusFilePath.Text = "ToolStripStatusLabel1"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(120, 17)
        Me.ToolStripStatusLabel2.Text = "ToolStripStatusLabel2"
        '
        'pictGrafik
        '
        Me.pictGrafik.Location = New System.Drawing.Point(3, 3)
        Me.pictGrafik.Name = "pictGrafik"
        Me.pictGrafik.Size = New System.Drawing.Size(484, 419)
        Me.pictGrafik.TabIndex = 2
        Me.pictGrafik.TabStop = False
        '
        'checkbox_Palavstand
        '
        Me.checkbox_Palavstand.AutoSize = True
        Me.checkbox_Palavstand.Checked = True
        Me.checkbox_Palavstand.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkbox_Palavstand.Location = New System.Drawing.Point(300, 28)
        Me.checkbox_Palavstand.Name = "checkbox_Palavstand"
        Me.checkbox_Palavstand.Size = New System.Drawing.Size(79, 17)
        Me.checkbox_Palavstand.TabIndex = 9
        Me.checkbox_Palavstand.Text = "Pålavstånd"
        '
        'PictureBoxHolderPanel
        '
        Me.PictureBoxHolderPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxHolderPanel.Controls.Add(Me.pictGrafik)
        Me.PictureBoxHolderPanel.Location = New System.Drawing.Point(12, 52)
        Me.PictureBoxHolderPanel.Name = "PictureBoxHolderPanel"
        Me.PictureBoxHolderPanel.Size = New System.Drawing.Size(490, 425)
        Me.PictureBoxHolderPanel.TabIndex = 10
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 502)
        Me.Controls.Add(Me.PictureBoxHolderPanel)
        Me.Controls.Add(Me.checkbox_Palavstand)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PictureBoxHolderPanel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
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
    Friend WithEvents buttonNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuResultat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents checkbox_Palavstand As System.Windows.Forms.CheckBox
    Friend WithEvents mnuIndata_Systemdata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Paltyper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Palar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Laster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Lastkombinationer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_KraftPerLastOchPale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_KraftPerPaleOchLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Rapport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOverfor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOverfor_PalplanTillAutocad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHjalp_Anvandarmanual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHjalp_Licens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents buttonMaxMinDiagram As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonPalPlan As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonMaxMinLista As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuBeräkna As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuBeräkna_KombineradePålkrafter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents buttonExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuResultat_Kombinerade_Palkrafter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Kombinerade_Palkrafter_detalj As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_OpenRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBoxHolderPanel As System.Windows.Forms.Panel
    Friend WithEvents mnuResultat_Lastkombinering As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOverfor_PalkrafterTillSkv As System.Windows.Forms.ToolStripMenuItem

End Class
