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
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ArkivToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InstalleraToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OrogramförteckningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SnöToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormfaktorerMultipleTakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HinderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FickorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FormfaktorSadeltakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VindToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Vind1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Vind2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YouTube = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeställDemoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BromallarMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LänkarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.wwwBoverket = New System.Windows.Forms.ToolStripMenuItem()
        Me.snowMapLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.windMapLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.tempMaxMapLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.tempMinMapLink = New System.Windows.Forms.ToolStripMenuItem()
        Me.Eks10Link = New System.Windows.Forms.ToolStripMenuItem()
        Me.wwwSISse = New System.Windows.Forms.ToolStripMenuItem()
        Me.eurokoderfaq = New System.Windows.Forms.ToolStripMenuItem()
        Me.wwwgarralor = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.chkVisa_alla_programen = New System.Windows.Forms.CheckBox()
        Me.mnuLicenshantering = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Alignment = System.Windows.Forms.ListViewAlignment.Left
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.BackColor = System.Drawing.SystemColors.HotTrack
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.Font = New System.Drawing.Font("Segoe UI", 8.0!)
        Me.ListView1.ForeColor = System.Drawing.Color.White
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(22, 43)
        Me.ListView1.Margin = New System.Windows.Forms.Padding(3, 15, 3, 3)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.ShowItemToolTips = True
        Me.ListView1.Size = New System.Drawing.Size(216, 532)
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(12, 52)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(697, 569)
        Me.WebBrowser1.TabIndex = 1
        Me.WebBrowser1.Url = New System.Uri("http://www.konstruktionsprogram.example/lopsedel.html", System.UriKind.Absolute)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ArkivToolStripMenuItem, Me.NadToolStripMenuItem, Me.SnöToolStripMenuItem, Me.VindToolStripMenuItem, Me.YouTube, Me.BeställDemoToolStripMenuItem, Me.BromallarMenuItem, Me.LänkarToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(987, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ArkivToolStripMenuItem
        '
        Me.ArkivToolStripMenuItem.Name = "ArkivToolStripMenuItem"
        Me.ArkivToolStripMenuItem.Size = New System.Drawing.Size(45, 20)
        Me.ArkivToolStripMenuItem.Text = "Hem"
        '
        'NadToolStripMenuItem
        '
        Me.NadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InstalleraToolStripMenuItem1, Me.OrogramförteckningToolStripMenuItem, Me.mnuLicenshantering})
        Me.NadToolStripMenuItem.Name = "NadToolStripMenuItem"
        Me.NadToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.NadToolStripMenuItem.Text = "Program"
        '
        'InstalleraToolStripMenuItem1
        '
        Me.InstalleraToolStripMenuItem1.Name = "InstalleraToolStripMenuItem1"
        Me.InstalleraToolStripMenuItem1.Size = New System.Drawing.Size(181, 22)
        Me.InstalleraToolStripMenuItem1.Text = "Installera"
        '
        'OrogramförteckningToolStripMenuItem
        '
        Me.OrogramförteckningToolStripMenuItem.Name = "OrogramförteckningToolStripMenuItem"
        Me.OrogramförteckningToolStripMenuItem.Size = New System.Drawing.Size(181, 22)
        Me.OrogramförteckningToolStripMenuItem.Text = "Programförteckning"
        '
        'SnöToolStripMenuItem
        '
        Me.SnöToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FormfaktorerMultipleTakToolStripMenuItem, Me.HinderToolStripMenuItem, Me.FickorToolStripMenuItem, Me.FormfaktorSadeltakToolStripMenuItem})
        Me.SnöToolStripMenuItem.Name = "SnöToolStripMenuItem"
        Me.SnöToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.SnöToolStripMenuItem.Text = "Snö"
        '
        'FormfaktorerMultipleTakToolStripMenuItem
        '
        Me.FormfaktorerMultipleTakToolStripMenuItem.Name = "FormfaktorerMultipleTakToolStripMenuItem"
        Me.FormfaktorerMultipleTakToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.FormfaktorerMultipleTakToolStripMenuItem.Text = "Formfaktor multipeltak"
        '
        'HinderToolStripMenuItem
        '
        Me.HinderToolStripMenuItem.Name = "HinderToolStripMenuItem"
        Me.HinderToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.HinderToolStripMenuItem.Text = "Formfaktor hinder"
        '
        'FickorToolStripMenuItem
        '
        Me.FickorToolStripMenuItem.Name = "FickorToolStripMenuItem"
        Me.FickorToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.FickorToolStripMenuItem.Text = "Formfaktor vind och snöras"
        '
        'FormfaktorSadeltakToolStripMenuItem
        '
        Me.FormfaktorSadeltakToolStripMenuItem.Name = "FormfaktorSadeltakToolStripMenuItem"
        Me.FormfaktorSadeltakToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.FormfaktorSadeltakToolStripMenuItem.Text = "Formfaktorer för sadeltak"
        '
        'VindToolStripMenuItem
        '
        Me.VindToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Vind1ToolStripMenuItem, Me.Vind2ToolStripMenuItem})
        Me.VindToolStripMenuItem.Name = "VindToolStripMenuItem"
        Me.VindToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.VindToolStripMenuItem.Text = "Vind"
        '
        'Vind1ToolStripMenuItem
        '
        Me.Vind1ToolStripMenuItem.Name = "Vind1ToolStripMenuItem"
        Me.Vind1ToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.Vind1ToolStripMenuItem.Text = "Vindlast"
        '
        'Vind2ToolStripMenuItem
        '
        Me.Vind2ToolStripMenuItem.Name = "Vind2ToolStripMenuItem"
        Me.Vind2ToolStripMenuItem.Size = New System.Drawing.Size(143, 22)
        Me.Vind2ToolStripMenuItem.Text = "Formfaktorer"
        '
        'YouTube
        '
        Me.YouTube.Name = "YouTube"
        Me.YouTube.Size = New System.Drawing.Size(112, 20)
        Me.YouTube.Text = "Instruktionsfilmer"
        '
        'BeställDemoToolStripMenuItem
        '
        Me.BeställDemoToolStripMenuItem.Name = "BeställDemoToolStripMenuItem"
        Me.BeställDemoToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.BeställDemoToolStripMenuItem.Text = "Beställ demo"
        '
        'BromallarMenuItem
        '
        Me.BromallarMenuItem.Name = "BromallarMenuItem"
        Me.BromallarMenuItem.Size = New System.Drawing.Size(70, 20)
        Me.BromallarMenuItem.Text = "Bromallar"
        '
        'LänkarToolStripMenuItem
        '
        Me.LänkarToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.wwwBoverket, Me.wwwSISse, Me.wwwgarralor})
        Me.LänkarToolStripMenuItem.Name = "LänkarToolStripMenuItem"
        Me.LänkarToolStripMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.LänkarToolStripMenuItem.Text = "Länkar"
        '
        'wwwBoverket
        '
        Me.wwwBoverket.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.snowMapLink, Me.windMapLink, Me.tempMaxMapLink, Me.tempMinMapLink, Me.Eks10Link})
        Me.wwwBoverket.Name = "wwwBoverket"
        Me.wwwBoverket.Size = New System.Drawing.Size(183, 22)
        Me.wwwBoverket.Text = "boverket.se"
        '
        'snowMapLink
        '
        Me.snowMapLink.Name = "snowMapLink"
        Me.snowMapLink.Size = New System.Drawing.Size(213, 22)
        Me.snowMapLink.Text = "Karta med snölastzoner"
        '
        'windMapLink
        '
        Me.windMapLink.Name = "windMapLink"
        Me.windMapLink.Size = New System.Drawing.Size(213, 22)
        Me.windMapLink.Text = "Karta med vindlastzoner"
        '
        'tempMaxMapLink
        '
        Me.tempMaxMapLink.Name = "tempMaxMapLink"
        Me.tempMaxMapLink.Size = New System.Drawing.Size(213, 22)
        Me.tempMaxMapLink.Text = "Karta med maxtemperatur"
        '
        'tempMinMapLink
        '
        Me.tempMinMapLink.Name = "tempMinMapLink"
        Me.tempMinMapLink.Size = New System.Drawing.Size(213, 22)
        Me.tempMinMapLink.Text = "Karta med mintemperatur"
        '
        'Eks10Link
        '
        Me.Eks10Link.Name = "Eks10Link"
        Me.Eks10Link.Size = New System.Drawing.Size(213, 22)
        Me.Eks10Link.Text = "EKS"
        '
        'wwwSISse
        '
        Me.wwwSISse.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.eurokoderfaq})
        Me.wwwSISse.Name = "wwwSISse"
        Me.wwwSISse.Size = New System.Drawing.Size(183, 22)
        Me.wwwSISse.Text = "sis.se"
        '
        'eurokoderfaq
        '
        Me.eurokoderfaq.Name = "eurokoderfaq"
        Me.eurokoderfaq.Size = New System.Drawing.Size(210, 22)
        Me.eurokoderfaq.Text = "Eurokoder frågor och svar"
        '
        'wwwgarralor
        '
        Me.wwwgarralor.Name = "wwwgarralor"
        Me.wwwgarralor.Size = New System.Drawing.Size(183, 22)
        Me.wwwgarralor.Text = "konstruktionsprogram.example"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.HotTrack
        Me.Panel1.Controls.Add(Me.ComboBox1)
        Me.Panel1.Controls.Add(Me.ListView1)
        Me.Panel1.Location = New System.Drawing.Point(728, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(259, 578)
        Me.Panel1.TabIndex = 3
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(21, 8)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(226, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(987, 25)
        Me.ToolStrip1.TabIndex = 4
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'chkVisa_alla_programen
        '
        Me.chkVisa_alla_programen.AutoSize = True
        Me.chkVisa_alla_programen.BackColor = System.Drawing.SystemColors.Control
        Me.chkVisa_alla_programen.Location = New System.Drawing.Point(857, 4)
        Me.chkVisa_alla_programen.Name = "chkVisa_alla_programen"
        Me.chkVisa_alla_programen.Size = New System.Drawing.Size(118, 17)
        Me.chkVisa_alla_programen.TabIndex = 5
        Me.chkVisa_alla_programen.Text = "Visa alla programen"
        Me.chkVisa_alla_programen.UseVisualStyleBackColor = False
        '
        'mnuLicenshantering
        '
        Me.mnuLicenshantering.Name = "LicenshanteringToolStripMenuItem"
        Me.mnuLicenshantering.Size = New System.Drawing.Size(181, 22)
        Me.mnuLicenshantering.Text = "Licenshantering"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.HotTrack
        Me.ClientSize = New System.Drawing.Size(987, 633)
        Me.Controls.Add(Me.chkVisa_alla_programen)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "cyraDex"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents LänkarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ArkivToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SnöToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InstalleraToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OrogramförteckningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wwwBoverket As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wwwSISse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents eurokoderfaq As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents wwwgarralor As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Eks10Link As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tempMinMapLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tempMaxMapLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents windMapLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents snowMapLink As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YouTube As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormfaktorerMultipleTakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HinderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FickorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VindToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Vind1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Vind2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeställDemoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents BromallarMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FormfaktorSadeltakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkVisa_alla_programen As CheckBox
    Friend WithEvents mnuLicenshantering As ToolStripMenuItem
End Class
