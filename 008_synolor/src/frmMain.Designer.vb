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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuArkiv = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_OpenRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Information = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Guiden = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndata_Systemdata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Paltyper = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Palar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Laster = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Lastkombinationer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Rapport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Deformationer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Palcentrum = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_KraftPerLastOchPale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_KraftPerPaleOchLast = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Lastkombinering = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOverfor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOverfor_PalplanTillAutocad = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOverfor_PalkrafterTillSkv = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOverfor_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp_Om = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp_Arende = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHjalp_Anvandarmanual = New System.Windows.Forms.ToolStripMenuItem()
        Me.buttonOpen = New System.Windows.Forms.ToolStripButton()
        Me.buttonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonGuiden = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonMaxMinDiagram = New System.Windows.Forms.ToolStripButton()
        Me.buttonMaxMinLista = New System.Windows.Forms.ToolStripButton()
        Me.buttonPalPlan = New System.Windows.Forms.ToolStripButton()
        Me.buttonPalcentrum = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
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
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv, Me.mnuIndata, Me.mnuResultat, Me.mnuOverfor, Me.mnuHjalp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(800, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuArkiv
        '
        Me.mnuArkiv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv_Open, Me.mnuArkiv_OpenRecent, Me.ToolStripSeparator1, Me.mnuArkiv_Information, Me.ToolStripSeparator2, Me.mnuArkiv_Save, Me.mnuArkiv_SaveAs, Me.ToolStripSeparator3, Me.mnuArkiv_Exit})
        Me.mnuArkiv.Name = "mnuArkiv"
        Me.mnuArkiv.Text = "Arkiv"
        '
        'mnuArkiv_Open
        '
        Me.mnuArkiv_Open.Image = My.Resources.Resources.Open_6529
        Me.mnuArkiv_Open.Name = "mnuArkiv_Open"
        Me.mnuArkiv_Open.Text = "Öppna..."
        '
        'mnuArkiv_OpenRecent
        '
        Me.mnuArkiv_OpenRecent.Name = "mnuArkiv_OpenRecent"
        Me.mnuArkiv_OpenRecent.Text = "Öppna senaste..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'mnuArkiv_Information
        '
        Me.mnuArkiv_Information.Image = My.Resources.Resources.Information_blue_6227_16x16_exp
        Me.mnuArkiv_Information.Name = "mnuArkiv_Information"
        Me.mnuArkiv_Information.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuArkiv_Information.Text = "Information..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'mnuArkiv_Save
        '
        Me.mnuArkiv_Save.Image = My.Resources.Resources.Save_6530
        Me.mnuArkiv_Save.Name = "mnuArkiv_Save"
        Me.mnuArkiv_Save.Text = "Spara..."
        '
        'mnuArkiv_SaveAs
        '
        Me.mnuArkiv_SaveAs.Name = "mnuArkiv_SaveAs"
        Me.mnuArkiv_SaveAs.Text = "Spara som..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'mnuArkiv_Exit
        '
        Me.mnuArkiv_Exit.Image = My.Resources.Resources.Close_16xLG
        Me.mnuArkiv_Exit.Name = "mnuArkiv_Exit"
        Me.mnuArkiv_Exit.Text = "Avsluta"
        '
        'mnuIndata
        '
        Me.mnuIndata.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndata_Guiden, Me.ToolStripSeparator4, Me.mnuIndata_Systemdata, Me.mnuIndata_Paltyper, Me.mnuIndata_Palar, Me.mnuIndata_Laster, Me.mnuIndata_Lastkombinationer})
        Me.mnuIndata.Name = "mnuIndata"
        Me.mnuIndata.Text = "&Indata"
        '
        'mnuIndata_Guiden
        '
        Me.mnuIndata_Guiden.Name = "mnuIndata_Guiden"
        Me.mnuIndata_Guiden.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuIndata_Guiden.Text = "&Guiden..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'mnuIndata_Systemdata
        '
        Me.mnuIndata_Systemdata.Name = "mnuIndata_Systemdata"
        Me.mnuIndata_Systemdata.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuIndata_Systemdata.Text = "Systemdata..."
        '
        'mnuIndata_Paltyper
        '
        Me.mnuIndata_Paltyper.Name = "mnuIndata_Paltyper"
        Me.mnuIndata_Paltyper.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuIndata_Paltyper.Text = "Påltyper..."
        '
        'mnuIndata_Palar
        '
        Me.mnuIndata_Palar.Name = "mnuIndata_Palar"
        Me.mnuIndata_Palar.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuIndata_Palar.Text = "Pålar..."
        '
        'mnuIndata_Laster
        '
        Me.mnuIndata_Laster.Name = "mnuIndata_Laster"
        Me.mnuIndata_Laster.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuIndata_Laster.Text = "Laster..."
        '
        'mnuIndata_Lastkombinationer
        '
        Me.mnuIndata_Lastkombinationer.Name = "mnuIndata_Lastkombinationer"
        Me.mnuIndata_Lastkombinationer.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.mnuIndata_Lastkombinationer.Text = "Lastkombinationer..."
        '
        'mnuResultat
        '
        Me.mnuResultat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResultat_Rapport, Me.mnuResultat_Deformationer, Me.mnuResultat_Palcentrum, Me.mnuResultat_KraftPerLastOchPale, Me.mnuResultat_KraftPerPaleOchLast, Me.mnuResultat_Lastkombinering})
        Me.mnuResultat.Name = "mnuResultat"
        Me.mnuResultat.Text = "Resultat"
        '
        'mnuResultat_Rapport
        '
        Me.mnuResultat_Rapport.Name = "mnuResultat_Rapport"
        Me.mnuResultat_Rapport.Text = "Rapport"
        '
        'mnuResultat_Deformationer
        '
        Me.mnuResultat_Deformationer.Name = "mnuResultat_Deformationer"
        Me.mnuResultat_Deformationer.Text = "Deformationer"
        '
        'mnuResultat_Palcentrum
        '
        Me.mnuResultat_Palcentrum.Name = "mnuResultat_Palcentrum"
        Me.mnuResultat_Palcentrum.Text = "Pålcentrum"
        '
        'mnuResultat_KraftPerLastOchPale
        '
        Me.mnuResultat_KraftPerLastOchPale.Name = "mnuResultat_KraftPerLastOchPale"
        Me.mnuResultat_KraftPerLastOchPale.Text = "Kraft per last och påle..."
        '
        'mnuResultat_KraftPerPaleOchLast
        '
        Me.mnuResultat_KraftPerPaleOchLast.Name = "mnuResultat_KraftPerPaleOchLast"
        Me.mnuResultat_KraftPerPaleOchLast.Text = "Kraft per påle och last..."
        '
        'mnuResultat_Lastkombinering
        '
        Me.mnuResultat_Lastkombinering.Name = "mnuResultat_Lastkombinering"
        Me.mnuResultat_Lastkombinering.Text = "Lastkombinationer"
        '
        'mnuOverfor
        '
        Me.mnuOverfor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOverfor_PalplanTillAutocad, Me.mnuOverfor_PalkrafterTillSkv, Me.mnuOverfor_Export})
        Me.mnuOverfor.Name = "mnuOverfor"
        Me.mnuOverfor.Text = "Överför"
        '
        'mnuOverfor_PalplanTillAutocad
        '
        Me.mnuOverfor_PalplanTillAutocad.Name = "mnuOverfor_PalplanTillAutocad"
        Me.mnuOverfor_PalplanTillAutocad.Text = "Pålplan till autocad..."
        '
        'mnuOverfor_PalkrafterTillSkv
        '
        Me.mnuOverfor_PalkrafterTillSkv.Name = "mnuOverfor_PalkrafterTillSkv"
        Me.mnuOverfor_PalkrafterTillSkv.Text = "Pålkrafter till skv..."
        '
        'mnuOverfor_Export
        '
        Me.mnuOverfor_Export.Name = "mnuOverfor_Export"
        Me.mnuOverfor_Export.Text = "Export av krafter..."
        '
        'mnuHjalp
        '
        Me.mnuHjalp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHjalp_Om, Me.mnuHjalp_Arende, Me.ToolStripSeparator5, Me.mnuHjalp_Anvandarmanual})
        Me.mnuHjalp.Name = "mnuHjalp"
        Me.mnuHjalp.Text = "Hjälp"
        '
        'mnuHjalp_Om
        '
        Me.mnuHjalp_Om.Image = My.Resources.Resources.Information_blue_6227_16x16_exp
        Me.mnuHjalp_Om.Name = "mnuHjalp_Om"
        Me.mnuHjalp_Om.Text = "Om..."
        '
        'mnuHjalp_Arende
        '
        Me.mnuHjalp_Arende.Name = "mnuHjalp_Arende"
        Me.mnuHjalp_Arende.Text = "Ärende..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'mnuHjalp_Anvandarmanual
        '
        Me.mnuHjalp_Anvandarmanual.Image = My.Resources.Resources.DynamicHelp_5659
        Me.mnuHjalp_Anvandarmanual.Name = "mnuHjalp_Anvandarmanual"
        Me.mnuHjalp_Anvandarmanual.Text = "Användarmanual..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonOpen, Me.buttonSave, Me.ToolStripSeparator6, Me.buttonPrint, Me.ToolStripSeparator7, Me.buttonGuiden, Me.ToolStripSeparator8, Me.buttonMaxMinDiagram, Me.buttonMaxMinLista, Me.buttonPalPlan, Me.buttonPalcentrum})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(800, 25)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'buttonOpen
        '
        Me.buttonOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonOpen.Image = My.Resources.Resources.Open_6529
        Me.buttonOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonOpen.Name = "buttonOpen"
        Me.buttonOpen.Text = "Öppna indatafil"
        '
        'buttonSave
        '
        Me.buttonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonSave.Image = My.Resources.Resources.Save_6530
        Me.buttonSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonSave.Name = "buttonSave"
        Me.buttonSave.Text = "Spara indatafil"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'buttonPrint
        '
        Me.buttonPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPrint.Image = My.Resources.Resources.Print_11009
        Me.buttonPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.buttonPrint.Name = "buttonPrint"
        Me.buttonPrint.Text = "Skriv ut"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'buttonGuiden
        '
        Me.buttonGuiden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonGuiden.Name = "buttonGuiden"
        Me.buttonGuiden.Text = "Guiden"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        '
        'buttonMaxMinDiagram
        '
        Me.buttonMaxMinDiagram.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonMaxMinDiagram.Name = "buttonMaxMinDiagram"
        Me.buttonMaxMinDiagram.Text = "Max/Min pålkrafter grafik"
        '
        'buttonMaxMinLista
        '
        Me.buttonMaxMinLista.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonMaxMinLista.Name = "buttonMaxMinLista"
        Me.buttonMaxMinLista.Text = "Max/Min pålkrafter lista"
        '
        'buttonPalPlan
        '
        Me.buttonPalPlan.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonPalPlan.Name = "buttonPalPlan"
        Me.buttonPalPlan.Text = "Pålplan"
        '
        'buttonPalcentrum
        '
        Me.buttonPalcentrum.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonPalcentrum.Name = "buttonPalcentrum"
        Me.buttonPalcentrum.Text = "Pålcentrum"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusFilePath, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(800, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statusFilePath
        '
        Me.statusFilePath.Name = "statusFilePath"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        '
        'pictGrafik
        '
        Me.pictGrafik.Location = New System.Drawing.Point(3, 3)
        Me.pictGrafik.Name = "pictGrafik"
        Me.pictGrafik.Size = New System.Drawing.Size(770, 517)
        Me.pictGrafik.TabIndex = 2
        Me.pictGrafik.TabStop = False
        '
        'checkbox_Palavstand
        '
        Me.checkbox_Palavstand.AutoSize = True
        Me.checkbox_Palavstand.Checked = True
        Me.checkbox_Palavstand.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkbox_Palavstand.Location = New System.Drawing.Point(700, 28)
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
        Me.PictureBoxHolderPanel.Size = New System.Drawing.Size(776, 523)
        Me.PictureBoxHolderPanel.TabIndex = 10
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.PictureBoxHolderPanel)
        Me.Controls.Add(Me.checkbox_Palavstand)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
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
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArkiv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_OpenRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArkiv_Information As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArkiv_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArkiv_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Guiden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIndata_Systemdata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Paltyper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Palar As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Laster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Lastkombinationer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Rapport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Deformationer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Palcentrum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_KraftPerLastOchPale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_KraftPerPaleOchLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Lastkombinering As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOverfor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOverfor_PalplanTillAutocad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOverfor_PalkrafterTillSkv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOverfor_Export As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp_Om As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp_Arende As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHjalp_Anvandarmanual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents buttonOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonGuiden As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonMaxMinDiagram As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonMaxMinLista As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonPalPlan As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonPalcentrum As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statusFilePath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pictGrafik As System.Windows.Forms.PictureBox
    Friend WithEvents checkbox_Palavstand As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBoxHolderPanel As System.Windows.Forms.Panel
End Class
