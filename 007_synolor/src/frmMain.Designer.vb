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
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHjalp_Anvandarmanual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHjalp_Licens = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Guiden = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndata_Knutkoordinater = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Stanger = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Tvarsnitt = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuGenerera = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGenerera_Laster = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRedigera = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRedigera_Laster = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRedigera_Lastkombinationer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRedigera_KnutOchStangkrafter = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRedigera_LasterBeskrivning = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRedigera_LastkombinationerBeskrivning = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_LastkombinationLastKrafter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Diagram = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Rapport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Alternativ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuResultat_KopieraTillKlippbordet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDimensionera = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDimensionera_Betong = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.buttonOpen = New System.Windows.Forms.ToolStripButton()
        Me.buttonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonGuiden = New System.Windows.Forms.ToolStripButton()
        Me.ButtonAddKnut = New System.Windows.Forms.ToolStripButton()
        Me.ButtonAddBalk = New System.Windows.Forms.ToolStripButton()
        Me.btnAddLoad = New System.Windows.Forms.ToolStripButton()
        Me.btnClearSelected = New System.Windows.Forms.ToolStripButton()
        Me.btnZoomReset = New System.Windows.Forms.ToolStripButton()
        Me.btnMinBandbredd = New System.Windows.Forms.ToolStripButton()
        Me.btnReCalc = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.edtdrawingAreaWidth = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.edtdrawingAreaHeight = New System.Windows.Forms.ToolStripTextBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusFilePath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pictGrafik = New System.Windows.Forms.PictureBox()
        Me.PictureBoxHolderPanel = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkGrid = New System.Windows.Forms.CheckBox()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.mnuArkiv_New.Image = Global.synolor.My.Resources.Resources.NewFile_6276
        Me.mnuArkiv_New.Name = "mnuArkiv_New"
        Me.mnuArkiv_New.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuArkiv_New.Size = New System.Drawing.Size(183, 22)
        Me.mnuArkiv_New.Text = "Ny..."
        '
        'mnuArkiv_Open
        '
        Me.mnuArkiv_Open.Image = Global.synolor.My.Resources.Resources.Open_6529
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
        Me.mnuArkiv_Information.Image = Global.synolor.My.Resources.Resources.Information_blue_6227_16x16_exp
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
        Me.mnuArkiv_Save.Image = Global.synolor.My.Resources.Resources.Save_6530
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
        Me.mnuArkiv_Exit.Image = Global.synolor.My.Resources.Resources.Close_16xLG
        Me.mnuArkiv_Exit.Name = "mnuArkiv_Exit"
        Me.mnuArkiv_Exit.Size = New System.Drawing.Size(183, 22)
        Me.mnuArkiv_Exit.Text = "Avsluta..."
        '
        'mnuHjalp
        '
        Me.mnuHjalp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHjalp_Om, Me.mnuHjalp_Arende, Me.ToolStripSeparator5, Me.mnuHjalp_Anvandarmanual, Me.ToolStripSeparator7, Me.mnuHjalp_Licens})
        Me.mnuHjalp.Name = "mnuHjalp"
        Me.mnuHjalp.Size = New System.Drawing.Size(47, 20)
        Me.mnuHjalp.Text = "Hjälp"
        '
        'mnuHjalp_Om
        '
        Me.mnuHjalp_Om.Image = Global.synolor.My.Resources.Resources.Information_blue_6227_16x16_exp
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(171, 6)
        '
        'mnuHjalp_Anvandarmanual
        '
        Me.mnuHjalp_Anvandarmanual.Image = Global.synolor.My.Resources.Resources.DynamicHelp_5659
        Me.mnuHjalp_Anvandarmanual.Name = "mnuHjalp_Anvandarmanual"
        Me.mnuHjalp_Anvandarmanual.Size = New System.Drawing.Size(174, 22)
        Me.mnuHjalp_Anvandarmanual.Text = "Användarmanual..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(171, 6)
        '
        'mnuHjalp_Licens
        '
        Me.mnuHjalp_Licens.Image = Global.synolor.My.Resources.Resources.UniqueKey_8270
        Me.mnuHjalp_Licens.Name = "mnuHjalp_Licens"
        Me.mnuHjalp_Licens.Size = New System.Drawing.Size(174, 22)
        Me.mnuHjalp_Licens.Text = "Licens..."
        '
        'mnuIndata
        '
        Me.mnuIndata.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndata_Guiden, Me.ToolStripSeparator10, Me.mnuIndata_Knutkoordinater, Me.mnuIndata_Stanger, Me.mnuIndata_Tvarsnitt})
        Me.mnuIndata.Name = "mnuIndata"
        Me.mnuIndata.Size = New System.Drawing.Size(52, 20)
        Me.mnuIndata.Text = "&Indata"
        '
        'mnuIndata_Guiden
        '
        Me.mnuIndata_Guiden.Name = "mnuIndata_Guiden"
        Me.mnuIndata_Guiden.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuIndata_Guiden.Size = New System.Drawing.Size(210, 22)
        Me.mnuIndata_Guiden.Text = "&Guiden..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(207, 6)
        '
        'mnuIndata_Knutkoordinater
        '
        Me.mnuIndata_Knutkoordinater.Name = "mnuIndata_Knutkoordinater"
        Me.mnuIndata_Knutkoordinater.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuIndata_Knutkoordinater.Size = New System.Drawing.Size(210, 22)
        Me.mnuIndata_Knutkoordinater.Text = "Knutkoordinater..."
        '
        'mnuIndata_Stanger
        '
        Me.mnuIndata_Stanger.Enabled = False
        Me.mnuIndata_Stanger.Name = "mnuIndata_Stanger"
        Me.mnuIndata_Stanger.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuIndata_Stanger.Size = New System.Drawing.Size(210, 22)
        Me.mnuIndata_Stanger.Text = "Stänger..."
        '
        'mnuIndata_Tvarsnitt
        '
        Me.mnuIndata_Tvarsnitt.Name = "mnuIndata_Tvarsnitt"
        Me.mnuIndata_Tvarsnitt.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuIndata_Tvarsnitt.Size = New System.Drawing.Size(210, 22)
        Me.mnuIndata_Tvarsnitt.Text = "Tvärsnitt..."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv, Me.mnuIndata, Me.mnuGenerera, Me.mnuRedigera, Me.mnuResultat, Me.mnuDimensionera, Me.mnuHjalp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(652, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuGenerera
        '
        Me.mnuGenerera.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGenerera_Laster})
        Me.mnuGenerera.Name = "mnuGenerera"
        Me.mnuGenerera.Size = New System.Drawing.Size(66, 20)
        Me.mnuGenerera.Text = "Generera"
        '
        'mnuGenerera_Laster
        '
        Me.mnuGenerera_Laster.Enabled = False
        Me.mnuGenerera_Laster.Name = "mnuGenerera_Laster"
        Me.mnuGenerera_Laster.Size = New System.Drawing.Size(114, 22)
        Me.mnuGenerera_Laster.Text = "Laster..."
        '
        'mnuRedigera
        '
        Me.mnuRedigera.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRedigera_Laster, Me.mnuRedigera_Lastkombinationer, Me.mnuRedigera_KnutOchStangkrafter, Me.ToolStripSeparator11, Me.mnuRedigera_LasterBeskrivning, Me.mnuRedigera_LastkombinationerBeskrivning})
        Me.mnuRedigera.Name = "mnuRedigera"
        Me.mnuRedigera.Size = New System.Drawing.Size(65, 20)
        Me.mnuRedigera.Text = "&Redigera"
        '
        'mnuRedigera_Laster
        '
        Me.mnuRedigera_Laster.Name = "mnuRedigera_Laster"
        Me.mnuRedigera_Laster.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.mnuRedigera_Laster.Size = New System.Drawing.Size(246, 22)
        Me.mnuRedigera_Laster.Text = "Laster..."
        '
        'mnuRedigera_Lastkombinationer
        '
        Me.mnuRedigera_Lastkombinationer.Name = "mnuRedigera_Lastkombinationer"
        Me.mnuRedigera_Lastkombinationer.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuRedigera_Lastkombinationer.Size = New System.Drawing.Size(246, 22)
        Me.mnuRedigera_Lastkombinationer.Text = "Lastkombinationer..."
        '
        'mnuRedigera_KnutOchStangkrafter
        '
        Me.mnuRedigera_KnutOchStangkrafter.Enabled = False
        Me.mnuRedigera_KnutOchStangkrafter.Name = "mnuRedigera_KnutOchStangkrafter"
        Me.mnuRedigera_KnutOchStangkrafter.Size = New System.Drawing.Size(246, 22)
        Me.mnuRedigera_KnutOchStangkrafter.Text = "Knut- och stångkrafter..."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(243, 6)
        '
        'mnuRedigera_LasterBeskrivning
        '
        Me.mnuRedigera_LasterBeskrivning.Name = "mnuRedigera_LasterBeskrivning"
        Me.mnuRedigera_LasterBeskrivning.Size = New System.Drawing.Size(246, 22)
        Me.mnuRedigera_LasterBeskrivning.Text = "Laster beskrivning..."
        '
        'mnuRedigera_LastkombinationerBeskrivning
        '
        Me.mnuRedigera_LastkombinationerBeskrivning.Name = "mnuRedigera_LastkombinationerBeskrivning"
        Me.mnuRedigera_LastkombinationerBeskrivning.Size = New System.Drawing.Size(246, 22)
        Me.mnuRedigera_LastkombinationerBeskrivning.Text = "Lastkombinationer beskrivning..."
        '
        'mnuResultat
        '
        Me.mnuResultat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResultat_LastkombinationLastKrafter, Me.mnuResultat_Diagram, Me.mnuResultat_Rapport, Me.mnuResultat_Alternativ, Me.ToolStripSeparator8, Me.mnuResultat_KopieraTillKlippbordet})
        Me.mnuResultat.Name = "mnuResultat"
        Me.mnuResultat.Size = New System.Drawing.Size(61, 20)
        Me.mnuResultat.Text = "Resultat"
        '
        'mnuResultat_LastkombinationLastKrafter
        '
        Me.mnuResultat_LastkombinationLastKrafter.Enabled = False
        Me.mnuResultat_LastkombinationLastKrafter.Name = "mnuResultat_LastkombinationLastKrafter"
        Me.mnuResultat_LastkombinationLastKrafter.Size = New System.Drawing.Size(238, 22)
        Me.mnuResultat_LastkombinationLastKrafter.Text = "Lastkombination/Last/Krafter..."
        '
        'mnuResultat_Diagram
        '
        Me.mnuResultat_Diagram.Enabled = False
        Me.mnuResultat_Diagram.Name = "mnuResultat_Diagram"
        Me.mnuResultat_Diagram.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuResultat_Diagram.Size = New System.Drawing.Size(238, 22)
        Me.mnuResultat_Diagram.Text = "Diagram..."
        '
        'mnuResultat_Rapport
        '
        Me.mnuResultat_Rapport.Enabled = False
        Me.mnuResultat_Rapport.Image = Global.synolor.My.Resources.Resources.PrintPreviewDialogControl_699
        Me.mnuResultat_Rapport.Name = "mnuResultat_Rapport"
        Me.mnuResultat_Rapport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuResultat_Rapport.Size = New System.Drawing.Size(238, 22)
        Me.mnuResultat_Rapport.Text = "Rapport..."
        '
        'mnuResultat_Alternativ
        '
        Me.mnuResultat_Alternativ.Image = Global.synolor.My.Resources.Resources.PrintDocumentControl_697
        Me.mnuResultat_Alternativ.Name = "mnuResultat_Alternativ"
        Me.mnuResultat_Alternativ.Size = New System.Drawing.Size(238, 22)
        Me.mnuResultat_Alternativ.Text = "Alternativ..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(235, 6)
        '
        'mnuResultat_KopieraTillKlippbordet
        '
        Me.mnuResultat_KopieraTillKlippbordet.Image = Global.synolor.My.Resources.Resources.Copy_6524
        Me.mnuResultat_KopieraTillKlippbordet.Name = "mnuResultat_KopieraTillKlippbordet"
        Me.mnuResultat_KopieraTillKlippbordet.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuResultat_KopieraTillKlippbordet.Size = New System.Drawing.Size(238, 22)
        Me.mnuResultat_KopieraTillKlippbordet.Text = "Kopiera till klippbordet"
        '
        'mnuDimensionera
        '
        Me.mnuDimensionera.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDimensionera_Betong})
        Me.mnuDimensionera.Name = "mnuDimensionera"
        Me.mnuDimensionera.Size = New System.Drawing.Size(92, 20)
        Me.mnuDimensionera.Text = "Dimensionera"
        '
        'mnuDimensionera_Betong
        '
        Me.mnuDimensionera_Betong.Name = "mnuDimensionera_Betong"
        Me.mnuDimensionera_Betong.Size = New System.Drawing.Size(121, 22)
        Me.mnuDimensionera_Betong.Text = "Betong..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonOpen, Me.buttonSave, Me.ToolStripSeparator6, Me.buttonPrint, Me.ToolStripSeparator4, Me.buttonGuiden, Me.ToolStripSeparator15, Me.ButtonAddKnut, Me.ButtonAddBalk, Me.btnAddLoad, Me.ToolStripSeparator9, Me.btnClearSelected, Me.btnZoomReset, Me.ToolStripSeparator14, Me.btnMinBandbredd, Me.ToolStripSeparator13, Me.btnReCalc, Me.ToolStripSeparator12, Me.ToolStripLabel1, Me.edtdrawingAreaWidth, Me.ToolStripLabel2, Me.edtdrawingAreaHeight})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(652, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'buttonOpen
        '
        Me.buttonOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonOpen.Image = Global.synolor.My.Resources.Resources.Open_6529
        Me.buttonOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonOpen.Name = "buttonOpen"
        Me.buttonOpen.Size = New System.Drawing.Size(23, 22)
        Me.buttonOpen.Text = "Öppna indatafil"
        '
        'buttonSave
        '
        Me.buttonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonSave.Image = Global.synolor.My.Resources.Resources.Save_6530
        Me.buttonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonSave.Name = "buttonSave"
        Me.buttonSave.Size = New System.Drawing.Size(23, 22)
        Me.buttonSave.Text = "Spara indatafil"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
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
        'ButtonAddKnut
        '
        Me.ButtonAddKnut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonAddKnut.Image = CType(resources.GetObject("ButtonAddKnut.Image"), System.Drawing.Image)
        Me.ButtonAddKnut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonAddKnut.Name = "ButtonAddKnut"
        Me.ButtonAddKnut.Size = New System.Drawing.Size(23, 22)
        Me.ButtonAddKnut.Text = "Lägg till Knut"
        '
        'ButtonAddBalk
        '
        Me.ButtonAddBalk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ButtonAddBalk.Image = CType(resources.GetObject("ButtonAddBalk.Image"), System.Drawing.Image)
        Me.ButtonAddBalk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ButtonAddBalk.Name = "ButtonAddBalk"
        Me.ButtonAddBalk.Size = New System.Drawing.Size(23, 22)
        Me.ButtonAddBalk.Text = "Lägg till stång"
        '
        'btnAddLoad
        '
        Me.btnAddLoad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnAddLoad.Image = Global.synolor.My.Resources.Resources.Kraft_Punkt
        Me.btnAddLoad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnAddLoad.Name = "btnAddLoad"
        Me.btnAddLoad.Size = New System.Drawing.Size(23, 22)
        Me.btnAddLoad.Text = "Lägg till last"
        Me.btnAddLoad.ToolTipText = "Lägg till last"
        '
        'btnClearSelected
        '
        Me.btnClearSelected.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnClearSelected.Image = Global.synolor.My.Resources.Resources.Clearallrequests_8816
        Me.btnClearSelected.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnClearSelected.Name = "btnClearSelected"
        Me.btnClearSelected.Size = New System.Drawing.Size(23, 22)
        Me.btnClearSelected.Text = "Avmarkera"
        '
        'btnZoomReset
        '
        Me.btnZoomReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnZoomReset.Image = Global.synolor.My.Resources.Resources.ZoomToFit
        Me.btnZoomReset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnZoomReset.Name = "btnZoomReset"
        Me.btnZoomReset.Size = New System.Drawing.Size(23, 22)
        Me.btnZoomReset.Text = "Zooma ut"
        Me.btnZoomReset.ToolTipText = "Zooma ut"
        '
        'btnMinBandbredd
        '
        Me.btnMinBandbredd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnMinBandbredd.Image = CType(resources.GetObject("btnMinBandbredd.Image"), System.Drawing.Image)
        Me.btnMinBandbredd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnMinBandbredd.Name = "btnMinBandbredd"
        Me.btnMinBandbredd.Size = New System.Drawing.Size(23, 22)
        Me.btnMinBandbredd.Text = "ToolStripButton1"
        Me.btnMinBandbredd.ToolTipText = "Minimera bandbredd"
        '
        'btnReCalc
        '
        Me.btnReCalc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnReCalc.Image = CType(resources.GetObject("btnReCalc.Image"), System.Drawing.Image)
        Me.btnReCalc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnReCalc.Name = "btnReCalc"
        Me.btnReCalc.Size = New System.Drawing.Size(23, 22)
        Me.btnReCalc.Text = "ToolStripButton1"
        Me.btnReCalc.ToolTipText = "Räkna om"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(15, 22)
        Me.ToolStripLabel1.Text = "x:"
        '
        'edtdrawingAreaWidth
        '
        Me.edtdrawingAreaWidth.Name = "edtdrawingAreaWidth"
        Me.edtdrawingAreaWidth.Size = New System.Drawing.Size(35, 25)
        Me.edtdrawingAreaWidth.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(16, 22)
        Me.ToolStripLabel2.Text = "y:"
        '
        'edtdrawingAreaHeight
        '
        Me.edtdrawingAreaHeight.Name = "edtdrawingAreaHeight"
        Me.edtdrawingAreaHeight.Size = New System.Drawing.Size(35, 25)
        Me.edtdrawingAreaHeight.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusFilePath, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 425)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(652, 22)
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
        Me.pictGrafik.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pictGrafik.Location = New System.Drawing.Point(3, 3)
        Me.pictGrafik.Name = "pictGrafik"
        Me.pictGrafik.Size = New System.Drawing.Size(622, 364)
        Me.pictGrafik.TabIndex = 2
        Me.pictGrafik.TabStop = False
        '
        'PictureBoxHolderPanel
        '
        Me.PictureBoxHolderPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBoxHolderPanel.Controls.Add(Me.Label1)
        Me.PictureBoxHolderPanel.Controls.Add(Me.pictGrafik)
        Me.PictureBoxHolderPanel.Location = New System.Drawing.Point(12, 52)
        Me.PictureBoxHolderPanel.Name = "PictureBoxHolderPanel"
        Me.PictureBoxHolderPanel.Size = New System.Drawing.Size(628, 370)
        Me.PictureBoxHolderPanel.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Silver
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 17)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Jag är en label"
        '
        'chkGrid
        '
        Me.chkGrid.AutoSize = True
        Me.chkGrid.Location = New System.Drawing.Point(418, 29)
        Me.chkGrid.Name = "chkGrid"
        Me.chkGrid.Size = New System.Drawing.Size(45, 17)
        Me.chkGrid.TabIndex = 10
        Me.chkGrid.Text = "Grid"
        Me.chkGrid.UseVisualStyleBackColor = True
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(652, 447)
        Me.Controls.Add(Me.chkGrid)
        Me.Controls.Add(Me.PictureBoxHolderPanel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmMain"
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PictureBoxHolderPanel.ResumeLayout(False)
        Me.PictureBoxHolderPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents pictGrafik As System.Windows.Forms.PictureBox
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
    Friend WithEvents mnuRedigera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents buttonOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonGuiden As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statusFilePath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIndata_Knutkoordinater As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Stanger As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRedigera_KnutOchStangkrafter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRedigera_Laster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRedigera_Lastkombinationer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Tvarsnitt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents buttonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuGenerera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuGenerera_Laster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRedigera_LasterBeskrivning As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRedigera_LastkombinationerBeskrivning As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_LastkombinationLastKrafter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Diagram As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Rapport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Alternativ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDimensionera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHjalp_Anvandarmanual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHjalp_Licens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDimensionera_Betong As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuResultat_KopieraTillKlippbordet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_OpenRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PictureBoxHolderPanel As System.Windows.Forms.Panel
    Friend WithEvents ButtonAddKnut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ButtonAddBalk As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnZoomReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnAddLoad As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnClearSelected As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnReCalc As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents edtdrawingAreaWidth As ToolStripTextBox
    Friend WithEvents ToolStripLabel2 As ToolStripLabel
    Friend WithEvents edtdrawingAreaHeight As ToolStripTextBox
    Friend WithEvents btnMinBandbredd As ToolStripButton
    Friend WithEvents chkGrid As CheckBox
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
End Class
