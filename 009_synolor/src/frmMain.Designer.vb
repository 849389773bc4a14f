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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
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
        Me.mnuIndata_GeometriLaster = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_LastKombinationer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Indata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Rapport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Resultat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Grundtryck = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Laster = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOverfor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOverfor_Snittkrafter = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusFilePath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pictGrafik = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuArkiv
        '
        Me.mnuArkiv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv_Open, Me.mnuArkiv_OpenRecent, Me.ToolStripSeparator1, Me.mnuArkiv_Information, Me.ToolStripSeparator2, Me.mnuArkiv_Save, Me.mnuArkiv_SaveAs, Me.ToolStripSeparator3, Me.mnuArkiv_Exit})
        Me.mnuArkiv.Name = "mnuArkiv"
        Me.mnuArkiv.Text = "&Arkiv"
        '
        'mnuArkiv_Open
        '
        Me.mnuArkiv_Open.Image = My.Resources.Resources.Open_6529
        Me.mnuArkiv_Open.Name = "mnuArkiv_Open"
        Me.mnuArkiv_Open.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuArkiv_Open.Text = "Öppna..."
        '
        'mnuArkiv_OpenRecent
        '
        Me.mnuArkiv_OpenRecent.Name = "mnuArkiv_OpenRecent"
        Me.mnuArkiv_OpenRecent.Text = "Öppna senaste..."
        '
        'mnuArkiv_Information
        '
        Me.mnuArkiv_Information.Image = My.Resources.Resources.Information_blue_6227_16x16_exp
        Me.mnuArkiv_Information.Name = "mnuArkiv_Information"
        Me.mnuArkiv_Information.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mnuArkiv_Information.Text = "Information..."
        '
        'mnuArkiv_Save
        '
        Me.mnuArkiv_Save.Image = My.Resources.Resources.Save_6530
        Me.mnuArkiv_Save.Name = "mnuArkiv_Save"
        Me.mnuArkiv_Save.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuArkiv_Save.Text = "Spara..."
        '
        'mnuArkiv_SaveAs
        '
        Me.mnuArkiv_SaveAs.Name = "mnuArkiv_SaveAs"
        Me.mnuArkiv_SaveAs.Text = "Spara som..."
        '
        'mnuArkiv_Exit
        '
        Me.mnuArkiv_Exit.Image = My.Resources.Resources.Close_16xLG
        Me.mnuArkiv_Exit.Name = "mnuArkiv_Exit"
        Me.mnuArkiv_Exit.Text = "Avsluta..."
        '
        'mnuIndata
        '
        Me.mnuIndata.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndata_Guiden, Me.ToolStripSeparator4, Me.mnuIndata_GeometriLaster, Me.mnuIndata_LastKombinationer})
        Me.mnuIndata.Name = "mnuIndata"
        Me.mnuIndata.Text = "&Indata"
        '
        'mnuIndata_Guiden
        '
        Me.mnuIndata_Guiden.Name = "mnuIndata_Guiden"
        Me.mnuIndata_Guiden.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuIndata_Guiden.Text = "&Guiden..."
        '
        'mnuIndata_GeometriLaster
        '
        Me.mnuIndata_GeometriLaster.Name = "mnuIndata_GeometriLaster"
        Me.mnuIndata_GeometriLaster.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.mnuIndata_GeometriLaster.Text = "Geometri och laster..."
        '
        'mnuIndata_LastKombinationer
        '
        Me.mnuIndata_LastKombinationer.Name = "mnuIndata_LastKombinationer"
        Me.mnuIndata_LastKombinationer.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuIndata_LastKombinationer.Text = "Lastkombinationer..."
        '
        'mnuResultat
        '
        Me.mnuResultat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResultat_Indata, Me.mnuResultat_Rapport, Me.mnuResultat_Resultat, Me.mnuResultat_Grundtryck, Me.mnuResultat_Laster})
        Me.mnuResultat.Name = "mnuResultat"
        Me.mnuResultat.Text = "&Resultat"
        '
        'mnuResultat_Indata
        '
        Me.mnuResultat_Indata.Name = "mnuResultat_Indata"
        Me.mnuResultat_Indata.Text = "Indata..."
        '
        'mnuResultat_Rapport
        '
        Me.mnuResultat_Rapport.Image = My.Resources.Resources.PrintPreviewDialogControl_699
        Me.mnuResultat_Rapport.Name = "mnuResultat_Rapport"
        Me.mnuResultat_Rapport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuResultat_Rapport.Text = "Rapport..."
        '
        'mnuResultat_Resultat
        '
        Me.mnuResultat_Resultat.Name = "mnuResultat_Resultat"
        Me.mnuResultat_Resultat.Text = "Resultat..."
        '
        'mnuResultat_Grundtryck
        '
        Me.mnuResultat_Grundtryck.Name = "mnuResultat_Grundtryck"
        Me.mnuResultat_Grundtryck.Text = "Grundtryck..."
        '
        'mnuResultat_Laster
        '
        Me.mnuResultat_Laster.Name = "mnuResultat_Laster"
        Me.mnuResultat_Laster.Text = "Laster..."
        '
        'mnuOverfor
        '
        Me.mnuOverfor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOverfor_Snittkrafter})
        Me.mnuOverfor.Name = "mnuOverfor"
        Me.mnuOverfor.Text = "Ö&verför"
        '
        'mnuOverfor_Snittkrafter
        '
        Me.mnuOverfor_Snittkrafter.Name = "mnuOverfor_Snittkrafter"
        Me.mnuOverfor_Snittkrafter.Text = "Snittkrafter till klippbordet"
        '
        'mnuHjalp
        '
        Me.mnuHjalp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHjalp_Om, Me.mnuHjalp_Arende, Me.ToolStripSeparator5, Me.mnuHjalp_Anvandarmanual})
        Me.mnuHjalp.Name = "mnuHjalp"
        Me.mnuHjalp.Text = "&Hjälp"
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
        'mnuHjalp_Anvandarmanual
        '
        Me.mnuHjalp_Anvandarmanual.Image = My.Resources.Resources.DynamicHelp_5659
        Me.mnuHjalp_Anvandarmanual.Name = "mnuHjalp_Anvandarmanual"
        Me.mnuHjalp_Anvandarmanual.Text = "Användarmanual..."
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv, Me.mnuIndata, Me.mnuResultat, Me.mnuOverfor, Me.mnuHjalp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(960, 24)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonOpen, Me.buttonSave, Me.ToolStripSeparator6, Me.buttonPrint, Me.ToolStripSeparator7, Me.buttonGuiden})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(960, 25)
        '
        'buttonOpen
        '
        Me.buttonOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonOpen.Image = My.Resources.Resources.Open_6529
        Me.buttonOpen.Name = "buttonOpen"
        Me.buttonOpen.Text = "Öppna indatafil"
        '
        'buttonSave
        '
        Me.buttonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonSave.Image = My.Resources.Resources.Save_6530
        Me.buttonSave.Name = "buttonSave"
        Me.buttonSave.Text = "Spara indatafil"
        '
        'buttonPrint
        '
        Me.buttonPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPrint.Image = My.Resources.Resources.Print_11009
        Me.buttonPrint.Name = "buttonPrint"
        Me.buttonPrint.Text = "Skriv ut"
        '
        'buttonGuiden
        '
        Me.buttonGuiden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonGuiden.Name = "buttonGuiden"
        Me.buttonGuiden.Text = "Guiden"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusFilePath})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(960, 22)
        Me.statusFilePath.Name = "statusFilePath"
        '
        'pictGrafik
        '
        Me.pictGrafik.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pictGrafik.Name = "pictGrafik"
        Me.pictGrafik.Size = New System.Drawing.Size(936, 580)
        Me.pictGrafik.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 680)
        Me.Controls.Add(Me.pictGrafik)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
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
    Friend WithEvents mnuArkiv As ToolStripMenuItem
    Friend WithEvents mnuArkiv_Open As ToolStripMenuItem
    Friend WithEvents mnuArkiv_OpenRecent As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents mnuArkiv_Information As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents mnuArkiv_Save As ToolStripMenuItem
    Friend WithEvents mnuArkiv_SaveAs As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mnuArkiv_Exit As ToolStripMenuItem
    Friend WithEvents mnuIndata As ToolStripMenuItem
    Friend WithEvents mnuIndata_Guiden As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents mnuIndata_GeometriLaster As ToolStripMenuItem
    Friend WithEvents mnuIndata_LastKombinationer As ToolStripMenuItem
    Friend WithEvents mnuResultat As ToolStripMenuItem
    Friend WithEvents mnuResultat_Indata As ToolStripMenuItem
    Friend WithEvents mnuResultat_Rapport As ToolStripMenuItem
    Friend WithEvents mnuResultat_Resultat As ToolStripMenuItem
    Friend WithEvents mnuResultat_Grundtryck As ToolStripMenuItem
    Friend WithEvents mnuResultat_Laster As ToolStripMenuItem
    Friend WithEvents mnuOverfor As ToolStripMenuItem
    Friend WithEvents mnuOverfor_Snittkrafter As ToolStripMenuItem
    Friend WithEvents mnuHjalp As ToolStripMenuItem
    Friend WithEvents mnuHjalp_Om As ToolStripMenuItem
    Friend WithEvents mnuHjalp_Arende As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents mnuHjalp_Anvandarmanual As ToolStripMenuItem
    Friend WithEvents buttonOpen As ToolStripButton
    Friend WithEvents buttonSave As ToolStripButton
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents buttonPrint As ToolStripButton
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents buttonGuiden As ToolStripButton
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents statusFilePath As ToolStripStatusLabel
    Friend WithEvents pictGrafik As PictureBox
End Class
