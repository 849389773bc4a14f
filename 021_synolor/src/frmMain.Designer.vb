<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmMain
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
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndata_Forutsattningar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Lasteffekt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Lastkombinationer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Huvudlast = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuRapport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRapport_Indata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRapport_Lasteffekter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRapport_Lastkombinationer = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRapport_Lasteffekt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRapport_Lasteffekte0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRapport_LasteffektNcrL0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRapport_Lagerkrafter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRapport_LasteffektGrundlaggning = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRapport_SnittkrafterBottenplatta = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.buttonNew = New System.Windows.Forms.ToolStripButton()
        Me.buttonOpen = New System.Windows.Forms.ToolStripButton()
        Me.buttonSave = New System.Windows.Forms.ToolStripButton()
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonGuiden = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonCopyLastKomb = New System.Windows.Forms.ToolStripButton()
        Me.buttonCopySnittkrafter = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonOverforingSkevbojning = New System.Windows.Forms.ToolStripButton()
        Me.buttonOverforingRymdpalgrupp = New System.Windows.Forms.ToolStripButton()
        Me.buttonOverforingPlattgrundlaggning = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusFilePath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FrameLastkombination = New System.Windows.Forms.GroupBox()
        Me.cmbLastKomb = New System.Windows.Forms.ComboBox()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtPlusHojd = New System.Windows.Forms.TextBox()
        Me.edtPlusHojdLager = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LastKombGrid = New System.Windows.Forms.DataGridView()
        Me.mnuArkiv_OpenRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.FrameLastkombination.SuspendLayout()
        Me.Frame1.SuspendLayout()
        CType(Me.LastKombGrid, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.mnuHjalp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHjalp_Om, Me.mnuHjalp_Arende, Me.ToolStripSeparator7, Me.mnuHjalp_Användarmanual, Me.ToolStripSeparator8, Me.mnuHjalp_Licens})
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
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(171, 6)
        '
        'mnuHjalp_Användarmanual
        '
        Me.mnuHjalp_Användarmanual.Image = Global.synolor.My.Resources.Resources.DynamicHelp_5659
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
        Me.mnuHjalp_Licens.Image = Global.synolor.My.Resources.Resources.UniqueKey_8270
        Me.mnuHjalp_Licens.Name = "mnuHjalp_Licens"
        Me.mnuHjalp_Licens.Size = New System.Drawing.Size(174, 22)
        Me.mnuHjalp_Licens.Text = "Licens..."
        '
        'mnuIndata
        '
        Me.mnuIndata.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndata_Guiden, Me.ToolStripSeparator6, Me.mnuIndata_Forutsattningar, Me.mnuIndata_Lasteffekt, Me.mnuIndata_Lastkombinationer, Me.mnuIndata_Huvudlast})
        Me.mnuIndata.Name = "mnuIndata"
        Me.mnuIndata.Size = New System.Drawing.Size(52, 20)
        Me.mnuIndata.Text = "&Indata"
        '
        'mnuIndata_Guiden
        '
        Me.mnuIndata_Guiden.Name = "mnuIndata_Guiden"
        Me.mnuIndata_Guiden.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuIndata_Guiden.Size = New System.Drawing.Size(182, 22)
        Me.mnuIndata_Guiden.Text = "Guiden..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(179, 6)
        '
        'mnuIndata_Forutsattningar
        '
        Me.mnuIndata_Forutsattningar.Name = "mnuIndata_Forutsattningar"
        Me.mnuIndata_Forutsattningar.Size = New System.Drawing.Size(182, 22)
        Me.mnuIndata_Forutsattningar.Text = "Förutsättningar..."
        '
        'mnuIndata_Lasteffekt
        '
        Me.mnuIndata_Lasteffekt.Name = "mnuIndata_Lasteffekt"
        Me.mnuIndata_Lasteffekt.Size = New System.Drawing.Size(182, 22)
        Me.mnuIndata_Lasteffekt.Text = "Lasteffekt..."
        '
        'mnuIndata_Lastkombinationer
        '
        Me.mnuIndata_Lastkombinationer.Name = "mnuIndata_Lastkombinationer"
        Me.mnuIndata_Lastkombinationer.Size = New System.Drawing.Size(182, 22)
        Me.mnuIndata_Lastkombinationer.Text = "Lastkombinationer..."
        '
        'mnuIndata_Huvudlast
        '
        Me.mnuIndata_Huvudlast.Name = "mnuIndata_Huvudlast"
        Me.mnuIndata_Huvudlast.Size = New System.Drawing.Size(182, 22)
        Me.mnuIndata_Huvudlast.Text = "Huvudlast..."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv, Me.mnuIndata, Me.mnuRapport, Me.mnuHjalp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(703, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuRapport
        '
        Me.mnuRapport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuRapport_Indata, Me.mnuRapport_Lasteffekter, Me.mnuRapport_Lastkombinationer, Me.ToolStripSeparator10, Me.mnuRapport_Lasteffekt, Me.mnuRapport_Lasteffekte0, Me.mnuRapport_LasteffektNcrL0, Me.mnuRapport_Lagerkrafter, Me.mnuRapport_LasteffektGrundlaggning, Me.mnuRapport_SnittkrafterBottenplatta})
        Me.mnuRapport.Name = "mnuRapport"
        Me.mnuRapport.Size = New System.Drawing.Size(61, 20)
        Me.mnuRapport.Text = "Rapport"
        '
        'mnuRapport_Indata
        '
        Me.mnuRapport_Indata.Enabled = False
        Me.mnuRapport_Indata.Image = Global.synolor.My.Resources.Resources.PrintPreviewDialogControl_699
        Me.mnuRapport_Indata.Name = "mnuRapport_Indata"
        Me.mnuRapport_Indata.Size = New System.Drawing.Size(209, 22)
        Me.mnuRapport_Indata.Text = "Indata..."
        '
        'mnuRapport_Lasteffekter
        '
        Me.mnuRapport_Lasteffekter.Enabled = False
        Me.mnuRapport_Lasteffekter.Name = "mnuRapport_Lasteffekter"
        Me.mnuRapport_Lasteffekter.Size = New System.Drawing.Size(209, 22)
        Me.mnuRapport_Lasteffekter.Text = "Lasteffekter..."
        '
        'mnuRapport_Lastkombinationer
        '
        Me.mnuRapport_Lastkombinationer.Enabled = False
        Me.mnuRapport_Lastkombinationer.Name = "mnuRapport_Lastkombinationer"
        Me.mnuRapport_Lastkombinationer.Size = New System.Drawing.Size(209, 22)
        Me.mnuRapport_Lastkombinationer.Text = "Lastkombinationer..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(206, 6)
        '
        'mnuRapport_Lasteffekt
        '
        Me.mnuRapport_Lasteffekt.Enabled = False
        Me.mnuRapport_Lasteffekt.Name = "mnuRapport_Lasteffekt"
        Me.mnuRapport_Lasteffekt.Size = New System.Drawing.Size(209, 22)
        Me.mnuRapport_Lasteffekt.Text = "Dim. Lasteffekt..."
        '
        'mnuRapport_Lasteffekte0
        '
        Me.mnuRapport_Lasteffekte0.Enabled = False
        Me.mnuRapport_Lasteffekte0.Name = "mnuRapport_Lasteffekte0"
        Me.mnuRapport_Lasteffekte0.Size = New System.Drawing.Size(209, 22)
        Me.mnuRapport_Lasteffekte0.Text = "Dim. Lasteffekt e0..."
        '
        'mnuRapport_LasteffektNcrL0
        '
        Me.mnuRapport_LasteffektNcrL0.Enabled = False
        Me.mnuRapport_LasteffektNcrL0.Name = "mnuRapport_LasteffektNcrL0"
        Me.mnuRapport_LasteffektNcrL0.Size = New System.Drawing.Size(209, 22)
        Me.mnuRapport_LasteffektNcrL0.Text = "Dim. Lasteffekt L0 NCr..."
        '
        'mnuRapport_Lagerkrafter
        '
        Me.mnuRapport_Lagerkrafter.Enabled = False
        Me.mnuRapport_Lagerkrafter.Name = "mnuRapport_Lagerkrafter"
        Me.mnuRapport_Lagerkrafter.Size = New System.Drawing.Size(209, 22)
        Me.mnuRapport_Lagerkrafter.Text = "Lagerkrafter..."
        '
        'mnuRapport_LasteffektGrundlaggning
        '
        Me.mnuRapport_LasteffektGrundlaggning.Enabled = False
        Me.mnuRapport_LasteffektGrundlaggning.Name = "mnuRapport_LasteffektGrundlaggning"
        Me.mnuRapport_LasteffektGrundlaggning.Size = New System.Drawing.Size(209, 22)
        Me.mnuRapport_LasteffektGrundlaggning.Text = "Grundtryck..."
        '
        'mnuRapport_SnittkrafterBottenplatta
        '
        Me.mnuRapport_SnittkrafterBottenplatta.Enabled = False
        Me.mnuRapport_SnittkrafterBottenplatta.Name = "mnuRapport_SnittkrafterBottenplatta"
        Me.mnuRapport_SnittkrafterBottenplatta.Size = New System.Drawing.Size(209, 22)
        Me.mnuRapport_SnittkrafterBottenplatta.Text = "Snittkrafter bottenplatta..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonNew, Me.buttonOpen, Me.buttonSave, Me.buttonPrint, Me.ToolStripSeparator4, Me.buttonGuiden, Me.ToolStripSeparator5, Me.buttonCopyLastKomb, Me.buttonCopySnittkrafter, Me.ToolStripSeparator9, Me.buttonOverforingSkevbojning, Me.buttonOverforingRymdpalgrupp, Me.buttonOverforingPlattgrundlaggning})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(703, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'buttonNew
        '
        Me.buttonNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonNew.Image = Global.synolor.My.Resources.Resources.NewFile_6276
        Me.buttonNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonNew.Name = "buttonNew"
        Me.buttonNew.Size = New System.Drawing.Size(23, 22)
        Me.buttonNew.Text = "Ny"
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
        'buttonPrint
        '
        Me.buttonPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPrint.Image = Global.synolor.My.Resources.Resources.PrintPreviewDialogControl_699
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'buttonCopyLastKomb
        '
        Me.buttonCopyLastKomb.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonCopyLastKomb.Image = CType(resources.GetObject("buttonCopyLastKomb.Image"), System.Drawing.Image)
        Me.buttonCopyLastKomb.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonCopyLastKomb.Name = "buttonCopyLastKomb"
        Me.buttonCopyLastKomb.Size = New System.Drawing.Size(23, 22)
        Me.buttonCopyLastKomb.Text = "Detaljresultat lastkombinering till klippbordet"
        '
        'buttonCopySnittkrafter
        '
        Me.buttonCopySnittkrafter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonCopySnittkrafter.Image = CType(resources.GetObject("buttonCopySnittkrafter.Image"), System.Drawing.Image)
        Me.buttonCopySnittkrafter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonCopySnittkrafter.Name = "buttonCopySnittkrafter"
        Me.buttonCopySnittkrafter.Size = New System.Drawing.Size(23, 22)
        Me.buttonCopySnittkrafter.Text = "Snittkrafter bottenplatta till klippbordet"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'buttonOverforingSkevbojning
        '
        Me.buttonOverforingSkevbojning.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonOverforingSkevbojning.Image = CType(resources.GetObject("buttonOverforingSkevbojning.Image"), System.Drawing.Image)
        Me.buttonOverforingSkevbojning.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonOverforingSkevbojning.Name = "buttonOverforingSkevbojning"
        Me.buttonOverforingSkevbojning.Size = New System.Drawing.Size(23, 22)
        Me.buttonOverforingSkevbojning.Text = "Snittkrafter skevböjning till klippbordet"
        '
        'buttonOverforingRymdpalgrupp
        '
        Me.buttonOverforingRymdpalgrupp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonOverforingRymdpalgrupp.Image = CType(resources.GetObject("buttonOverforingRymdpalgrupp.Image"), System.Drawing.Image)
        Me.buttonOverforingRymdpalgrupp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonOverforingRymdpalgrupp.Name = "buttonOverforingRymdpalgrupp"
        Me.buttonOverforingRymdpalgrupp.Size = New System.Drawing.Size(23, 22)
        Me.buttonOverforingRymdpalgrupp.Text = "Snittkrafter rymdpålgrupp till klippbordet"
        '
        'buttonOverforingPlattgrundlaggning
        '
        Me.buttonOverforingPlattgrundlaggning.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonOverforingPlattgrundlaggning.Image = CType(resources.GetObject("buttonOverforingPlattgrundlaggning.Image"), System.Drawing.Image)
        Me.buttonOverforingPlattgrundlaggning.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonOverforingPlattgrundlaggning.Name = "buttonOverforingPlattgrundlaggning"
        Me.buttonOverforingPlattgrundlaggning.Size = New System.Drawing.Size(23, 22)
        Me.buttonOverforingPlattgrundlaggning.Text = "Snittkrafter plattgrundläggning till klippbordet"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusFilePath, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 507)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(703, 22)
        Me.StatusStrip1.SizingGrip = False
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
        'FrameLastkombination
        '
        Me.FrameLastkombination.BackColor = System.Drawing.SystemColors.Control
        Me.FrameLastkombination.Controls.Add(Me.cmbLastKomb)
        Me.FrameLastkombination.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameLastkombination.Location = New System.Drawing.Point(6, 52)
        Me.FrameLastkombination.Name = "FrameLastkombination"
        Me.FrameLastkombination.Size = New System.Drawing.Size(130, 41)
        Me.FrameLastkombination.TabIndex = 0
        Me.FrameLastkombination.TabStop = False
        Me.FrameLastkombination.Text = "Lastkombination"
        '
        'cmbLastKomb
        '
        Me.cmbLastKomb.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLastKomb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbLastKomb.Location = New System.Drawing.Point(8, 16)
        Me.cmbLastKomb.Name = "cmbLastKomb"
        Me.cmbLastKomb.Size = New System.Drawing.Size(114, 21)
        Me.cmbLastKomb.TabIndex = 1
        Me.cmbLastKomb.Text = "Combo1"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtPlusHojd)
        Me.Frame1.Controls.Add(Me.edtPlusHojdLager)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(144, 52)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(226, 41)
        Me.Frame1.TabIndex = 2
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Plushöjder"
        '
        'edtPlusHojd
        '
        Me.edtPlusHojd.BackColor = System.Drawing.SystemColors.Window
        Me.edtPlusHojd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtPlusHojd.Location = New System.Drawing.Point(74, 16)
        Me.edtPlusHojd.Name = "edtPlusHojd"
        Me.edtPlusHojd.Size = New System.Drawing.Size(41, 20)
        Me.edtPlusHojd.TabIndex = 3
        Me.edtPlusHojd.Text = "Text2"
        Me.edtPlusHojd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtPlusHojdLager
        '
        Me.edtPlusHojdLager.BackColor = System.Drawing.SystemColors.Window
        Me.edtPlusHojdLager.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtPlusHojdLager.Location = New System.Drawing.Point(179, 16)
        Me.edtPlusHojdLager.Name = "edtPlusHojdLager"
        Me.edtPlusHojdLager.Size = New System.Drawing.Size(41, 20)
        Me.edtPlusHojdLager.TabIndex = 4
        Me.edtPlusHojdLager.Text = "Text2"
        Me.edtPlusHojdLager.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Snittkrafter"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(131, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Lager"
        '
        'LastKombGrid
        '
        Me.LastKombGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.LastKombGrid.Location = New System.Drawing.Point(6, 99)
        Me.LastKombGrid.Name = "LastKombGrid"
        Me.LastKombGrid.Size = New System.Drawing.Size(687, 394)
        Me.LastKombGrid.TabIndex = 5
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
        Me.ClientSize = New System.Drawing.Size(703, 529)
        Me.Controls.Add(Me.LastKombGrid)
        Me.Controls.Add(Me.FrameLastkombination)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form1"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.FrameLastkombination.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        CType(Me.LastKombGrid, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statusFilePath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents mnuIndata_Forutsattningar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents buttonNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuIndata_Lasteffekt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrameLastkombination As GroupBox
    Friend WithEvents cmbLastKomb As ComboBox
    Friend WithEvents Frame1 As GroupBox
    Friend WithEvents edtPlusHojd As TextBox
    Friend WithEvents edtPlusHojdLager As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents LastKombGrid As DataGridView
    Friend WithEvents buttonGuiden As ToolStripButton
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents buttonCopyLastKomb As ToolStripButton
    Friend WithEvents buttonCopySnittkrafter As ToolStripButton
    Friend WithEvents mnuIndata_Lastkombinationer As ToolStripMenuItem
    Friend WithEvents mnuIndata_Guiden As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents mnuHjalp_Användarmanual As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents mnuHjalp_Licens As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents buttonOverforingSkevbojning As ToolStripButton
    Friend WithEvents buttonOverforingRymdpalgrupp As ToolStripButton
    Friend WithEvents buttonOverforingPlattgrundlaggning As ToolStripButton
    Friend WithEvents mnuRapport As ToolStripMenuItem
    Friend WithEvents mnuRapport_Indata As ToolStripMenuItem
    Friend WithEvents mnuRapport_Lasteffekter As ToolStripMenuItem
    Friend WithEvents mnuRapport_Lastkombinationer As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents mnuRapport_Lasteffekt As ToolStripMenuItem
    Friend WithEvents mnuRapport_Lagerkrafter As ToolStripMenuItem
    Friend WithEvents mnuRapport_LasteffektGrundlaggning As ToolStripMenuItem
    Friend WithEvents mnuRapport_SnittkrafterBottenplatta As ToolStripMenuItem
    Friend WithEvents mnuArkiv_OpenRecent As ToolStripMenuItem
    Friend WithEvents mnuIndata_Huvudlast As ToolStripMenuItem
    Friend WithEvents mnuRapport_Lasteffekte0 As ToolStripMenuItem
    Friend WithEvents mnuRapport_LasteffektNcrL0 As ToolStripMenuItem
    Friend WithEvents buttonPrint As ToolStripButton
End Class
