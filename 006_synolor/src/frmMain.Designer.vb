<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pictGrafik = New System.Windows.Forms.PictureBox()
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
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHjalp_Användarmanual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHjalp_Licens = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Guiden = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndata_Grunddata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Material = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndataLaster = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuRedigera = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRedigera_Laster = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRedigera_Lastkombinationr = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRedigera_LasterBeskrivning = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRedigera_LastkombinationerBeskrivning = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Lastkombinationer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuResultat_Diagram = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuResultat_Rapportstatik = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Utskriftsalternativ = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuResultat_KopieraTillKlippbordet = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTravers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTravers_Placering = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTravers_Upplagsreaktioner = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTravers_Snittkrafter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTravers_SnittkrafterMaxmin = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDimensionera = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDimensionera_Betong = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDimensionera_SnittkrafterSkv = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.buttonOpen = New System.Windows.Forms.ToolStripButton()
        Me.buttonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonGuiden = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonPunktLast = New System.Windows.Forms.ToolStripButton()
        Me.buttonPunktMoment = New System.Windows.Forms.ToolStripButton()
        Me.buttonUtbreddLast = New System.Windows.Forms.ToolStripButton()
        Me.buttonTrapetzLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonTraversMoveLeft = New System.Windows.Forms.ToolStripButton()
        Me.buttonTraversMoveRight = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonEcNad = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Nad_eks_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Nad_eks_11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Nad_Norsk = New System.Windows.Forms.ToolStripMenuItem()
        Me.Nad_std = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusFilePath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Nad_eks_12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Nad_BFS2024_6 = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pictGrafik
        '
        Me.pictGrafik.Location = New System.Drawing.Point(12, 52)
        Me.pictGrafik.Name = "pictGrafik"
        Me.pictGrafik.Size = New System.Drawing.Size(807, 509)
        Me.pictGrafik.TabIndex = 2
        Me.pictGrafik.TabStop = False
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
        Me.mnuHjalp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHjalp_Om, Me.mnuHjalp_Arende, Me.ToolStripSeparator12, Me.mnuHjalp_Användarmanual, Me.ToolStripSeparator13, Me.mnuHjalp_Licens})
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
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(171, 6)
        '
        'mnuHjalp_Användarmanual
        '
        Me.mnuHjalp_Användarmanual.Image = My.Resources.Resources.DynamicHelp_5659
        Me.mnuHjalp_Användarmanual.Name = "mnuHjalp_Användarmanual"
        Me.mnuHjalp_Användarmanual.Size = New System.Drawing.Size(174, 22)
        Me.mnuHjalp_Användarmanual.Text = "Användarmanual..."
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(171, 6)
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
        Me.mnuIndata.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndata_Guiden, Me.ToolStripSeparator10, Me.mnuIndata_Grunddata, Me.mnuIndata_Material, Me.mnuIndataLaster})
        Me.mnuIndata.Name = "mnuIndata"
        Me.mnuIndata.Size = New System.Drawing.Size(52, 20)
        Me.mnuIndata.Text = "&Indata"
        '
        'mnuIndata_Guiden
        '
        Me.mnuIndata_Guiden.Name = "mnuIndata_Guiden"
        Me.mnuIndata_Guiden.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuIndata_Guiden.Size = New System.Drawing.Size(181, 22)
        Me.mnuIndata_Guiden.Text = "&Guiden..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(178, 6)
        '
        'mnuIndata_Grunddata
        '
        Me.mnuIndata_Grunddata.Name = "mnuIndata_Grunddata"
        Me.mnuIndata_Grunddata.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuIndata_Grunddata.Size = New System.Drawing.Size(181, 22)
        Me.mnuIndata_Grunddata.Text = "Gr&unddata..."
        '
        'mnuIndata_Material
        '
        Me.mnuIndata_Material.Name = "mnuIndata_Material"
        Me.mnuIndata_Material.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mnuIndata_Material.Size = New System.Drawing.Size(181, 22)
        Me.mnuIndata_Material.Text = "Tvärsnitt..."
        '
        'mnuIndataLaster
        '
        Me.mnuIndataLaster.Name = "mnuIndataLaster"
        Me.mnuIndataLaster.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuIndataLaster.Size = New System.Drawing.Size(181, 22)
        Me.mnuIndataLaster.Text = "&Laster..."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv, Me.mnuIndata, Me.mnuRedigera, Me.mnuResultat, Me.mnuTravers, Me.mnuDimensionera, Me.mnuHjalp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(831, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuRedigera
        '
        Me.mnuRedigera.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRedigera_Laster, Me.mnuRedigera_Lastkombinationr, Me.ToolStripSeparator11, Me.mnuRedigera_LasterBeskrivning, Me.mnuRedigera_LastkombinationerBeskrivning})
        Me.mnuRedigera.Name = "mnuRedigera"
        Me.mnuRedigera.Size = New System.Drawing.Size(65, 20)
        Me.mnuRedigera.Text = "&Redigera"
        '
        'mnuRedigera_Laster
        '
        Me.mnuRedigera_Laster.Name = "mnuRedigera_Laster"
        Me.mnuRedigera_Laster.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.mnuRedigera_Laster.Size = New System.Drawing.Size(246, 22)
        Me.mnuRedigera_Laster.Text = "&Laster..."
        '
        'mnuRedigera_Lastkombinationr
        '
        Me.mnuRedigera_Lastkombinationr.Name = "mnuRedigera_Lastkombinationr"
        Me.mnuRedigera_Lastkombinationr.Size = New System.Drawing.Size(246, 22)
        Me.mnuRedigera_Lastkombinationr.Text = "&Lastkombinationer..."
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
        Me.mnuResultat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResultat_Lastkombinationer, Me.ToolStripSeparator7, Me.mnuResultat_Diagram, Me.ToolStripSeparator8, Me.mnuResultat_Rapportstatik, Me.mnuResultat_Utskriftsalternativ, Me.ToolStripSeparator14, Me.mnuResultat_KopieraTillKlippbordet})
        Me.mnuResultat.Name = "mnuResultat"
        Me.mnuResultat.Size = New System.Drawing.Size(61, 20)
        Me.mnuResultat.Text = "&Resultat"
        '
        'mnuResultat_Lastkombinationer
        '
        Me.mnuResultat_Lastkombinationer.Name = "mnuResultat_Lastkombinationer"
        Me.mnuResultat_Lastkombinationer.Size = New System.Drawing.Size(272, 22)
        Me.mnuResultat_Lastkombinationer.Text = "&Lastkombination/Last/Krafter..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(269, 6)
        '
        'mnuResultat_Diagram
        '
        Me.mnuResultat_Diagram.Name = "mnuResultat_Diagram"
        Me.mnuResultat_Diagram.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuResultat_Diagram.Size = New System.Drawing.Size(272, 22)
        Me.mnuResultat_Diagram.Text = "&Moment/tvärkrafts diagram..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(269, 6)
        '
        'mnuResultat_Rapportstatik
        '
        Me.mnuResultat_Rapportstatik.Image = My.Resources.Resources.PrintPreviewDialogControl_699
        Me.mnuResultat_Rapportstatik.Name = "mnuResultat_Rapportstatik"
        Me.mnuResultat_Rapportstatik.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuResultat_Rapportstatik.Size = New System.Drawing.Size(272, 22)
        Me.mnuResultat_Rapportstatik.Text = "Rapport..."
        '
        'mnuResultat_Utskriftsalternativ
        '
        Me.mnuResultat_Utskriftsalternativ.Image = My.Resources.Resources.PrintDocumentControl_697
        Me.mnuResultat_Utskriftsalternativ.Name = "mnuResultat_Utskriftsalternativ"
        Me.mnuResultat_Utskriftsalternativ.Size = New System.Drawing.Size(272, 22)
        Me.mnuResultat_Utskriftsalternativ.Text = "Utskriftsalternativ..."
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(269, 6)
        '
        'mnuResultat_KopieraTillKlippbordet
        '
        Me.mnuResultat_KopieraTillKlippbordet.Image = My.Resources.Resources.Copy_6524
        Me.mnuResultat_KopieraTillKlippbordet.Name = "mnuResultat_KopieraTillKlippbordet"
        Me.mnuResultat_KopieraTillKlippbordet.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuResultat_KopieraTillKlippbordet.Size = New System.Drawing.Size(272, 22)
        Me.mnuResultat_KopieraTillKlippbordet.Text = "Kopiera till klippbordet"
        '
        'mnuTravers
        '
        Me.mnuTravers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTravers_Placering, Me.mnuTravers_Upplagsreaktioner, Me.mnuTravers_Snittkrafter, Me.mnuTravers_SnittkrafterMaxmin})
        Me.mnuTravers.Name = "mnuTravers"
        Me.mnuTravers.Size = New System.Drawing.Size(56, 20)
        Me.mnuTravers.Text = "Travers"
        '
        'mnuTravers_Placering
        '
        Me.mnuTravers_Placering.Enabled = False
        Me.mnuTravers_Placering.Name = "mnuTravers_Placering"
        Me.mnuTravers_Placering.Size = New System.Drawing.Size(192, 22)
        Me.mnuTravers_Placering.Text = "Placering..."
        '
        'mnuTravers_Upplagsreaktioner
        '
        Me.mnuTravers_Upplagsreaktioner.Enabled = False
        Me.mnuTravers_Upplagsreaktioner.Name = "mnuTravers_Upplagsreaktioner"
        Me.mnuTravers_Upplagsreaktioner.Size = New System.Drawing.Size(192, 22)
        Me.mnuTravers_Upplagsreaktioner.Text = "Upplagsreaktioner..."
        '
        'mnuTravers_Snittkrafter
        '
        Me.mnuTravers_Snittkrafter.Enabled = False
        Me.mnuTravers_Snittkrafter.Name = "mnuTravers_Snittkrafter"
        Me.mnuTravers_Snittkrafter.Size = New System.Drawing.Size(192, 22)
        Me.mnuTravers_Snittkrafter.Text = "Snittkrafter..."
        '
        'mnuTravers_SnittkrafterMaxmin
        '
        Me.mnuTravers_SnittkrafterMaxmin.Enabled = False
        Me.mnuTravers_SnittkrafterMaxmin.Name = "mnuTravers_SnittkrafterMaxmin"
        Me.mnuTravers_SnittkrafterMaxmin.Size = New System.Drawing.Size(192, 22)
        Me.mnuTravers_SnittkrafterMaxmin.Text = "Snittkrafter max/min..."
        '
        'mnuDimensionera
        '
        Me.mnuDimensionera.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDimensionera_Betong, Me.mnuDimensionera_SnittkrafterSkv})
        Me.mnuDimensionera.Name = "mnuDimensionera"
        Me.mnuDimensionera.Size = New System.Drawing.Size(92, 20)
        Me.mnuDimensionera.Text = "&Dimensionera"
        '
        'mnuDimensionera_Betong
        '
        Me.mnuDimensionera_Betong.Name = "mnuDimensionera_Betong"
        Me.mnuDimensionera_Betong.Size = New System.Drawing.Size(141, 22)
        Me.mnuDimensionera_Betong.Text = "Betong..."
        '
        'mnuDimensionera_SnittkrafterSkv
        '
        Me.mnuDimensionera_SnittkrafterSkv.Name = "mnuDimensionera_SnittkrafterSkv"
        Me.mnuDimensionera_SnittkrafterSkv.Size = New System.Drawing.Size(141, 22)
        Me.mnuDimensionera_SnittkrafterSkv.Text = "Snittkrafter..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonOpen, Me.buttonSave, Me.ToolStripSeparator4, Me.buttonPrint, Me.ToolStripSeparator5, Me.buttonGuiden, Me.ToolStripSeparator6, Me.buttonPunktLast, Me.buttonPunktMoment, Me.buttonUtbreddLast, Me.buttonTrapetzLast, Me.ToolStripSeparator9, Me.buttonTraversMoveLeft, Me.buttonTraversMoveRight, Me.ToolStripSeparator15, Me.buttonEcNad})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(831, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'buttonPunktLast
        '
        Me.buttonPunktLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPunktLast.Image = CType(resources.GetObject("buttonPunktLast.Image"), System.Drawing.Image)
        Me.buttonPunktLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonPunktLast.Name = "buttonPunktLast"
        Me.buttonPunktLast.Size = New System.Drawing.Size(23, 22)
        Me.buttonPunktLast.Text = "Punktlast"
        '
        'buttonPunktMoment
        '
        Me.buttonPunktMoment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPunktMoment.Image = CType(resources.GetObject("buttonPunktMoment.Image"), System.Drawing.Image)
        Me.buttonPunktMoment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonPunktMoment.Name = "buttonPunktMoment"
        Me.buttonPunktMoment.Size = New System.Drawing.Size(23, 22)
        Me.buttonPunktMoment.Text = "Punktmoment"
        '
        'buttonUtbreddLast
        '
        Me.buttonUtbreddLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonUtbreddLast.Image = CType(resources.GetObject("buttonUtbreddLast.Image"), System.Drawing.Image)
        Me.buttonUtbreddLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonUtbreddLast.Name = "buttonUtbreddLast"
        Me.buttonUtbreddLast.Size = New System.Drawing.Size(23, 22)
        Me.buttonUtbreddLast.Text = "Utbredd last"
        '
        'buttonTrapetzLast
        '
        Me.buttonTrapetzLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonTrapetzLast.Image = CType(resources.GetObject("buttonTrapetzLast.Image"), System.Drawing.Image)
        Me.buttonTrapetzLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonTrapetzLast.Name = "buttonTrapetzLast"
        Me.buttonTrapetzLast.Size = New System.Drawing.Size(23, 22)
        Me.buttonTrapetzLast.Text = "Trapetz last"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'buttonTraversMoveLeft
        '
        Me.buttonTraversMoveLeft.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonTraversMoveLeft.Enabled = False
        Me.buttonTraversMoveLeft.Image = CType(resources.GetObject("buttonTraversMoveLeft.Image"), System.Drawing.Image)
        Me.buttonTraversMoveLeft.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonTraversMoveLeft.Name = "buttonTraversMoveLeft"
        Me.buttonTraversMoveLeft.Size = New System.Drawing.Size(23, 22)
        Me.buttonTraversMoveLeft.Text = "Flytta travers vänster"
        '
        'buttonTraversMoveRight
        '
        Me.buttonTraversMoveRight.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonTraversMoveRight.Enabled = False
        Me.buttonTraversMoveRight.Image = CType(resources.GetObject("buttonTraversMoveRight.Image"), System.Drawing.Image)
        Me.buttonTraversMoveRight.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonTraversMoveRight.Name = "buttonTraversMoveRight"
        Me.buttonTraversMoveRight.Size = New System.Drawing.Size(23, 22)
        Me.buttonTraversMoveRight.Text = "Flytta travers höger"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'buttonEcNad
        '
        Me.buttonEcNad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonEcNad.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Nad_eks_10, Me.Nad_eks_11, Me.Nad_eks_12, Me.Nad_BFS2024_6, Me.Nad_Norsk, Me.Nad_std})
        Me.buttonEcNad.Image = CType(resources.GetObject("buttonEcNad.Image"), System.Drawing.Image)
        Me.buttonEcNad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonEcNad.Name = "buttonEcNad"
        Me.buttonEcNad.Size = New System.Drawing.Size(29, 22)
        Me.buttonEcNad.Text = "ToolStripDropDownButton1"
        Me.buttonEcNad.ToolTipText = "Nad"
        '
        'Nad_eks_10
        '
        Me.Nad_eks_10.Image = CType(resources.GetObject("Nad_eks_10.Image"), System.Drawing.Image)
        Me.Nad_eks_10.Name = "Nad_eks_10"
        Me.Nad_eks_10.Size = New System.Drawing.Size(155, 22)
        Me.Nad_eks_10.Text = "EKS10"
        '
        'Nad_eks_11
        '
        Me.Nad_eks_11.Image = CType(resources.GetObject("Nad_eks_11.Image"), System.Drawing.Image)
        Me.Nad_eks_11.Name = "Nad_eks_11"
        Me.Nad_eks_11.Size = New System.Drawing.Size(155, 22)
        Me.Nad_eks_11.Text = "EKS 11"
        '
        'Nad_Norsk
        '
        Me.Nad_Norsk.Image = CType(resources.GetObject("Nad_Norsk.Image"), System.Drawing.Image)
        Me.Nad_Norsk.Name = "Nad_Norsk"
        Me.Nad_Norsk.Size = New System.Drawing.Size(155, 22)
        Me.Nad_Norsk.Text = "Norsk"
        '
        'Nad_std
        '
        Me.Nad_std.Image = CType(resources.GetObject("Nad_std.Image"), System.Drawing.Image)
        Me.Nad_std.Name = "Nad_std"
        Me.Nad_std.Size = New System.Drawing.Size(155, 22)
        Me.Nad_std.Text = "Standard"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusFilePath, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 575)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(831, 22)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Label1"
        '
        'Nad_eks_12
        '
        Me.Nad_eks_12.Image = CType(resources.GetObject("Nad_eks_12.Image"), System.Drawing.Image)
        Me.Nad_eks_12.Name = "Nad_eks_12"
        Me.Nad_eks_12.Size = New System.Drawing.Size(128, 22)
        Me.Nad_eks_12.Text = "EKS_12"
        '
        'Nad_BFS2024_6
        '
        Me.Nad_BFS2024_6.Image = CType(resources.GetObject("Nad_BFS2024_6.Image"), System.Drawing.Image)
        Me.Nad_BFS2024_6.Name = "Nad_BFS2024_6"
        Me.Nad_BFS2024_6.Size = New System.Drawing.Size(128, 22)
        Me.Nad_BFS2024_6.Text = "BFS2024_6"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 597)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.pictGrafik)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.Text = "Form1"
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pictGrafik As PictureBox
    Friend WithEvents mnuArkiv As ToolStripMenuItem
    Friend WithEvents mnuArkiv_Open As ToolStripMenuItem
    Friend WithEvents mnuArkiv_Exit As ToolStripMenuItem
    Friend WithEvents mnuArkiv_SaveAs As ToolStripMenuItem
    Friend WithEvents mnuHjalp As ToolStripMenuItem
    Friend WithEvents mnuHjalp_Om As ToolStripMenuItem
    Friend WithEvents mnuHjalp_Arende As ToolStripMenuItem
    Friend WithEvents mnuIndata As ToolStripMenuItem
    Friend WithEvents mnuIndata_Guiden As ToolStripMenuItem
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents mnuArkiv_New As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuArkiv_Information As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnuArkiv_Save As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mnuIndata_Grunddata As ToolStripMenuItem
    Friend WithEvents mnuIndata_Material As ToolStripMenuItem
    Friend WithEvents mnuIndataLaster As ToolStripMenuItem
    Friend WithEvents mnuRedigera As ToolStripMenuItem
    Friend WithEvents mnuRedigera_Laster As ToolStripMenuItem
    Friend WithEvents mnuRedigera_Lastkombinationr As ToolStripMenuItem
    Friend WithEvents mnuDimensionera As ToolStripMenuItem
    Friend WithEvents mnuDimensionera_Betong As ToolStripMenuItem
    Friend WithEvents mnuResultat As ToolStripMenuItem
    Friend WithEvents mnuResultat_Lastkombinationer As ToolStripMenuItem
    Friend WithEvents mnuResultat_Rapportstatik As ToolStripMenuItem
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents buttonOpen As ToolStripButton
    Friend WithEvents buttonSave As ToolStripButton
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents buttonPrint As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents buttonGuiden As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents buttonPunktLast As ToolStripButton
    Friend WithEvents buttonPunktMoment As ToolStripButton
    Friend WithEvents buttonUtbreddLast As ToolStripButton
    Friend WithEvents buttonTrapetzLast As ToolStripButton
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents statusFilePath As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents mnuResultat_Utskriftsalternativ As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents mnuRedigera_LasterBeskrivning As ToolStripMenuItem
    Friend WithEvents mnuRedigera_LastkombinationerBeskrivning As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents mnuTravers As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents mnuResultat_Diagram As ToolStripMenuItem
    Friend WithEvents mnuTravers_Placering As ToolStripMenuItem
    Friend WithEvents mnuTravers_Upplagsreaktioner As ToolStripMenuItem
    Friend WithEvents mnuTravers_Snittkrafter As ToolStripMenuItem
    Friend WithEvents mnuTravers_SnittkrafterMaxmin As ToolStripMenuItem
    Friend WithEvents mnuDimensionera_SnittkrafterSkv As ToolStripMenuItem
    Friend WithEvents buttonTraversMoveLeft As ToolStripButton
    Friend WithEvents buttonTraversMoveRight As ToolStripButton
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents mnuHjalp_Användarmanual As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents mnuHjalp_Licens As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents mnuResultat_KopieraTillKlippbordet As ToolStripMenuItem
    Friend WithEvents mnuArkiv_OpenRecent As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents buttonEcNad As ToolStripDropDownButton
    Friend WithEvents Nad_eks_10 As ToolStripMenuItem
    Friend WithEvents Nad_eks_11 As ToolStripMenuItem
    Friend WithEvents Nad_Norsk As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents Nad_std As ToolStripMenuItem
    Friend WithEvents Nad_eks_12 As ToolStripMenuItem
    Friend WithEvents Nad_BFS2024_6 As ToolStripMenuItem
End Class
