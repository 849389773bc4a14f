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
        Me.mnuArkiv_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Geometri = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_CCC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_CCT = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndata_LastCCC = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_LastCCT = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Rapport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Kopiera = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp_Om = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.buttonOpen = New System.Windows.Forms.ToolStripButton()
        Me.buttonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusFilePath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statusLicens = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pictGrafik = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv, Me.mnuIndata, Me.mnuResultat, Me.mnuHjalp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(784, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuArkiv
        '
        Me.mnuArkiv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv_Open, Me.mnuArkiv_OpenRecent, Me.ToolStripSeparator1, Me.mnuArkiv_Save, Me.mnuArkiv_SaveAs, Me.ToolStripSeparator2, Me.mnuArkiv_Exit})
        Me.mnuArkiv.Name = "mnuArkiv"
        Me.mnuArkiv.Text = "&Arkiv"
        '
        'mnuArkiv_Open
        '
        Me.mnuArkiv_Open.Name = "mnuArkiv_Open"
        Me.mnuArkiv_Open.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuArkiv_Open.Text = "Öppna..."
        '
        'mnuArkiv_OpenRecent
        '
        Me.mnuArkiv_OpenRecent.Name = "mnuArkiv_OpenRecent"
        Me.mnuArkiv_OpenRecent.Text = "Öppna senaste"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'mnuArkiv_Save
        '
        Me.mnuArkiv_Save.Name = "mnuArkiv_Save"
        Me.mnuArkiv_Save.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuArkiv_Save.Text = "Spara"
        '
        'mnuArkiv_SaveAs
        '
        Me.mnuArkiv_SaveAs.Name = "mnuArkiv_SaveAs"
        Me.mnuArkiv_SaveAs.Text = "Spara som..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'mnuArkiv_Exit
        '
        Me.mnuArkiv_Exit.Name = "mnuArkiv_Exit"
        Me.mnuArkiv_Exit.Text = "Avsluta"
        '
        'mnuIndata
        '
        Me.mnuIndata.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndata_Geometri, Me.mnuIndata_CCC, Me.mnuIndata_CCT, Me.ToolStripSeparator3, Me.mnuIndata_LastCCC, Me.mnuIndata_LastCCT})
        Me.mnuIndata.Name = "mnuIndata"
        Me.mnuIndata.Text = "&Indata"
        '
        'mnuIndata_Geometri
        '
        Me.mnuIndata_Geometri.Name = "mnuIndata_Geometri"
        Me.mnuIndata_Geometri.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuIndata_Geometri.Text = "Geometri..."
        '
        'mnuIndata_CCC
        '
        Me.mnuIndata_CCC.Name = "mnuIndata_CCC"
        Me.mnuIndata_CCC.Text = "CCC-nod..."
        '
        'mnuIndata_CCT
        '
        Me.mnuIndata_CCT.Name = "mnuIndata_CCT"
        Me.mnuIndata_CCT.Text = "CCT-nod..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'mnuIndata_LastCCC
        '
        Me.mnuIndata_LastCCC.Name = "mnuIndata_LastCCC"
        Me.mnuIndata_LastCCC.Text = "Last i CCC-noden..."
        '
        'mnuIndata_LastCCT
        '
        Me.mnuIndata_LastCCT.Name = "mnuIndata_LastCCT"
        Me.mnuIndata_LastCCT.Text = "Last i CCT-noden..."
        '
        'mnuResultat
        '
        Me.mnuResultat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResultat_Rapport, Me.mnuResultat_Kopiera})
        Me.mnuResultat.Name = "mnuResultat"
        Me.mnuResultat.Text = "&Resultat"
        '
        'mnuResultat_Rapport
        '
        Me.mnuResultat_Rapport.Name = "mnuResultat_Rapport"
        Me.mnuResultat_Rapport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuResultat_Rapport.Text = "Rapport..."
        '
        'mnuResultat_Kopiera
        '
        Me.mnuResultat_Kopiera.Name = "mnuResultat_Kopiera"
        Me.mnuResultat_Kopiera.Text = "Kopiera till klippbordet"
        '
        'mnuHjalp
        '
        Me.mnuHjalp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHjalp_Om})
        Me.mnuHjalp.Name = "mnuHjalp"
        Me.mnuHjalp.Text = "&Hjälp"
        '
        'mnuHjalp_Om
        '
        Me.mnuHjalp_Om.Name = "mnuHjalp_Om"
        Me.mnuHjalp_Om.Text = "Om..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonOpen, Me.buttonSave, Me.ToolStripSeparator4, Me.buttonPrint})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'buttonOpen
        '
        Me.buttonOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonOpen.Name = "buttonOpen"
        Me.buttonOpen.Text = "Öppna"
        '
        'buttonSave
        '
        Me.buttonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonSave.Name = "buttonSave"
        Me.buttonSave.Text = "Spara"
        '
        'buttonPrint
        '
        Me.buttonPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonPrint.Name = "buttonPrint"
        Me.buttonPrint.Text = "Skriv ut"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusFilePath, Me.statusLicens})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 539)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(784, 22)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statusFilePath
        '
        Me.statusFilePath.Name = "statusFilePath"
        '
        'statusLicens
        '
        Me.statusLicens.Name = "statusLicens"
        '
        'pictGrafik
        '
        Me.pictGrafik.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pictGrafik.Location = New System.Drawing.Point(12, 52)
        Me.pictGrafik.Name = "pictGrafik"
        Me.pictGrafik.Size = New System.Drawing.Size(760, 484)
        Me.pictGrafik.TabIndex = 2
        Me.pictGrafik.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 561)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.pictGrafik)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "caeEc212"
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
    Friend MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArkiv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_OpenRecent As System.Windows.Forms.ToolStripMenuItem
    Friend ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArkiv_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArkiv_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Geometri As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_CCC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_CCT As System.Windows.Forms.ToolStripMenuItem
    Friend ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIndata_LastCCC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_LastCCT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Rapport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Kopiera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp_Om As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents buttonOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonSave As System.Windows.Forms.ToolStripButton
    Friend ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonPrint As System.Windows.Forms.ToolStripButton
    Friend StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend statusFilePath As System.Windows.Forms.ToolStripStatusLabel
    Friend statusLicens As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pictGrafik As System.Windows.Forms.PictureBox
End Class
