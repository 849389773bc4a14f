<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuArkiv = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_OpenRecent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_Information = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Guiden = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuIndata_Material = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Snittkrafter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDimensionera = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuDimensionera_Dimensionera = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_Rapport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResultat_RapportVind = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp_Om = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp_Arende = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHjalp_Anvandarmanual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.buttonOpen = New System.Windows.Forms.ToolStripButton()
        Me.buttonSave = New System.Windows.Forms.ToolStripButton()
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton()
        Me.buttonGuiden = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pictGrafik = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv, Me.mnuIndata, Me.mnuDimensionera, Me.mnuResultat, Me.mnuHjalp})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(900, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'mnuArkiv_Open
        '
        Me.mnuArkiv_Open.Name = "mnuArkiv_Open"
        Me.mnuArkiv_Open.Text = "&Öppna..."
        '
        'mnuArkiv_OpenRecent
        '
        Me.mnuArkiv_OpenRecent.Name = "mnuArkiv_OpenRecent"
        Me.mnuArkiv_OpenRecent.Text = "Öppna &senaste"
        '
        'mnuArkiv_Information
        '
        Me.mnuArkiv_Information.Name = "mnuArkiv_Information"
        Me.mnuArkiv_Information.Text = "&Information..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'mnuArkiv_Save
        '
        Me.mnuArkiv_Save.Name = "mnuArkiv_Save"
        Me.mnuArkiv_Save.Text = "&Spara"
        '
        'mnuArkiv_SaveAs
        '
        Me.mnuArkiv_SaveAs.Name = "mnuArkiv_SaveAs"
        Me.mnuArkiv_SaveAs.Text = "Spara s&om..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'mnuArkiv_Exit
        '
        Me.mnuArkiv_Exit.Name = "mnuArkiv_Exit"
        Me.mnuArkiv_Exit.Text = "&Avsluta"
        '
        'mnuArkiv
        '
        Me.mnuArkiv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv_Open, Me.mnuArkiv_OpenRecent, Me.mnuArkiv_Information, Me.ToolStripSeparator1, Me.mnuArkiv_Save, Me.mnuArkiv_SaveAs, Me.ToolStripSeparator2, Me.mnuArkiv_Exit})
        Me.mnuArkiv.Name = "mnuArkiv"
        Me.mnuArkiv.Text = "&Arkiv"
        '
        'mnuIndata_Guiden
        '
        Me.mnuIndata_Guiden.Name = "mnuIndata_Guiden"
        Me.mnuIndata_Guiden.Text = "&Guiden..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'mnuIndata_Material
        '
        Me.mnuIndata_Material.Name = "mnuIndata_Material"
        Me.mnuIndata_Material.Text = "&Material..."
        '
        'mnuIndata_Snittkrafter
        '
        Me.mnuIndata_Snittkrafter.Name = "mnuIndata_Snittkrafter"
        Me.mnuIndata_Snittkrafter.Text = "&Snittkrafter..."
        '
        'mnuIndata
        '
        Me.mnuIndata.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndata_Guiden, Me.ToolStripSeparator3, Me.mnuIndata_Material, Me.mnuIndata_Snittkrafter})
        Me.mnuIndata.Name = "mnuIndata"
        Me.mnuIndata.Text = "&Indata"
        '
        'mnuDimensionera_Dimensionera
        '
        Me.mnuDimensionera_Dimensionera.Name = "mnuDimensionera_Dimensionera"
        Me.mnuDimensionera_Dimensionera.Text = "&Dimensionera..."
        '
        'mnuDimensionera
        '
        Me.mnuDimensionera.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDimensionera_Dimensionera})
        Me.mnuDimensionera.Name = "mnuDimensionera"
        Me.mnuDimensionera.Text = "&Dimensionera"
        '
        'mnuResultat_Rapport
        '
        Me.mnuResultat_Rapport.Name = "mnuResultat_Rapport"
        Me.mnuResultat_Rapport.Text = "&Rapport..."
        '
        'mnuResultat_RapportVind
        '
        Me.mnuResultat_RapportVind.Name = "mnuResultat_RapportVind"
        Me.mnuResultat_RapportVind.Text = "Rapport &vindlaster..."
        '
        'mnuResultat
        '
        Me.mnuResultat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResultat_Rapport, Me.mnuResultat_RapportVind})
        Me.mnuResultat.Name = "mnuResultat"
        Me.mnuResultat.Text = "&Resultat"
        '
        'mnuHjalp_Om
        '
        Me.mnuHjalp_Om.Name = "mnuHjalp_Om"
        Me.mnuHjalp_Om.Text = "&Om..."
        '
        'mnuHjalp_Arende
        '
        Me.mnuHjalp_Arende.Name = "mnuHjalp_Arende"
        Me.mnuHjalp_Arende.Text = "&Ärende..."
        '
        'mnuHjalp_Anvandarmanual
        '
        Me.mnuHjalp_Anvandarmanual.Name = "mnuHjalp_Anvandarmanual"
        Me.mnuHjalp_Anvandarmanual.Text = "&Användarmanual..."
        '
        'mnuHjalp
        '
        Me.mnuHjalp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHjalp_Om, Me.mnuHjalp_Arende, Me.mnuHjalp_Anvandarmanual})
        Me.mnuHjalp.Name = "mnuHjalp"
        Me.mnuHjalp.Text = "&Hjälp"
        '
        'buttonOpen
        '
        Me.buttonOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonOpen.Name = "buttonOpen"
        Me.buttonOpen.Text = "Öppna"
        Me.buttonOpen.ToolTipText = "Öppna en indatafil"
        '
        'buttonSave
        '
        Me.buttonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonSave.Name = "buttonSave"
        Me.buttonSave.Text = "Spara"
        Me.buttonSave.ToolTipText = "Spara indata"
        '
        'buttonPrint
        '
        Me.buttonPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonPrint.Name = "buttonPrint"
        Me.buttonPrint.Text = "Skriv ut"
        Me.buttonPrint.ToolTipText = "Rapport"
        '
        'buttonGuiden
        '
        Me.buttonGuiden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.buttonGuiden.Name = "buttonGuiden"
        Me.buttonGuiden.Text = "Guiden"
        Me.buttonGuiden.ToolTipText = "Guiden genom indata"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonOpen, Me.buttonSave, Me.buttonPrint, Me.buttonGuiden})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(900, 25)
        Me.ToolStrip1.TabIndex = 1
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 578)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(900, 22)
        Me.StatusStrip1.TabIndex = 3
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        '
        'pictGrafik
        '
        Me.pictGrafik.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pictGrafik.Location = New System.Drawing.Point(0, 49)
        Me.pictGrafik.Name = "pictGrafik"
        Me.pictGrafik.Size = New System.Drawing.Size(900, 529)
        Me.pictGrafik.TabIndex = 2
        Me.pictGrafik.TabStop = False
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(900, 600)
        Me.Controls.Add(Me.pictGrafik)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pelare trä"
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

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArkiv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_OpenRecent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_Information As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArkiv_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArkiv_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Guiden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuIndata_Material As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Snittkrafter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDimensionera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuDimensionera_Dimensionera As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_Rapport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResultat_RapportVind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp_Om As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp_Arende As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHjalp_Anvandarmanual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents buttonOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonGuiden As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pictGrafik As System.Windows.Forms.PictureBox
End Class
