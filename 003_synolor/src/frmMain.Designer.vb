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
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Information = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuArkiv_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuArkiv_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_About = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_Support = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp_Manual = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp_Language = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_Language_Svenska = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_Language_English = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp_LanguageSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuHelp_License = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuIndata_Guiden = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuGrunddata = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput_MaterialProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput_CrossSection = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput_CrossSectionVariations = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput_Parameters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInput_RebarLayers = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuSectionForces = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSectionForces_ULS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSectionForces_ULS_Bending = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSectionForces_ULS_Shear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSectionForces_SLS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSectionForces_SLS_CrackControl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSectionForces_SLS_CrackWidth = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSectionForces_ReductionOverSupport = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults_Bending = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults_Bending_DesignForces = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults_Bending_Reinforcement = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults_Bending_ReinforcementSpecification = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults_Shear = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults_Shear_DesignForces = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults_Shear_Reinforcement = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults_Shear_ReinforcementSketch = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuResults_Printsettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuResults_CopyToClipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.buttonNew = New System.Windows.Forms.ToolStripButton()
        Me.buttonOpen = New System.Windows.Forms.ToolStripButton()
        Me.buttonSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonGuiden = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonGenerateRebars = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonArrangeRebars = New System.Windows.Forms.ToolStripButton()
        Me.buttonArrangeStirrups = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonDwg = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.buttonReCalc = New System.Windows.Forms.ToolStripButton()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statusFilePath = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pictGrafik = New System.Windows.Forms.PictureBox()
        Me.PictureBoxHolderPanel = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.buttonShearDimParam = New System.Windows.Forms.ToolStripButton()
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.pictGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PictureBoxHolderPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'PrintPreviewDialog1
        '
        resources.ApplyResources(Me.PrintPreviewDialog1, "PrintPreviewDialog1")
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        '
        'mnuArkiv
        '
        Me.mnuArkiv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv_New, Me.mnuArkiv_Open, Me.ToolStripSeparator1, Me.mnuArkiv_Information, Me.ToolStripSeparator2, Me.mnuArkiv_Save, Me.mnuArkiv_SaveAs, Me.ToolStripSeparator3, Me.mnuArkiv_Exit})
        Me.mnuArkiv.Name = "mnuArkiv"
        resources.ApplyResources(Me.mnuArkiv, "mnuArkiv")
        '
        'mnuArkiv_New
        '
        Me.mnuArkiv_New.Image = Global.synolor.My.Resources.Resources.NewFile_6276
        Me.mnuArkiv_New.Name = "mnuArkiv_New"
        resources.ApplyResources(Me.mnuArkiv_New, "mnuArkiv_New")
        '
        'mnuArkiv_Open
        '
        Me.mnuArkiv_Open.Image = Global.synolor.My.Resources.Resources.Open_6529
        Me.mnuArkiv_Open.Name = "mnuArkiv_Open"
        resources.ApplyResources(Me.mnuArkiv_Open, "mnuArkiv_Open")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'mnuArkiv_Information
        '
        Me.mnuArkiv_Information.Image = Global.synolor.My.Resources.Resources.Information_blue_6227_16x16_exp
        Me.mnuArkiv_Information.Name = "mnuArkiv_Information"
        resources.ApplyResources(Me.mnuArkiv_Information, "mnuArkiv_Information")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'mnuArkiv_Save
        '
        Me.mnuArkiv_Save.Image = Global.synolor.My.Resources.Resources.Save_6530
        Me.mnuArkiv_Save.Name = "mnuArkiv_Save"
        resources.ApplyResources(Me.mnuArkiv_Save, "mnuArkiv_Save")
        '
        'mnuArkiv_SaveAs
        '
        Me.mnuArkiv_SaveAs.Name = "mnuArkiv_SaveAs"
        resources.ApplyResources(Me.mnuArkiv_SaveAs, "mnuArkiv_SaveAs")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'mnuArkiv_Exit
        '
        Me.mnuArkiv_Exit.Image = Global.synolor.My.Resources.Resources.Close_16xLG
        Me.mnuArkiv_Exit.Name = "mnuArkiv_Exit"
        resources.ApplyResources(Me.mnuArkiv_Exit, "mnuArkiv_Exit")
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_About, Me.mnuHelp_Support, Me.ToolStripSeparator8, Me.mnuHelp_Manual, Me.ToolStripSeparator11, Me.mnuHelp_Language, Me.mnuHelp_LanguageSeparator, Me.mnuHelp_License})
        Me.mnuHelp.Name = "mnuHelp"
        resources.ApplyResources(Me.mnuHelp, "mnuHelp")
        '
        'mnuHelp_About
        '
        Me.mnuHelp_About.Image = Global.synolor.My.Resources.Resources.Information_blue_6227_16x16_exp
        Me.mnuHelp_About.Name = "mnuHelp_About"
        resources.ApplyResources(Me.mnuHelp_About, "mnuHelp_About")
        '
        'mnuHelp_Support
        '
        Me.mnuHelp_Support.Name = "mnuHelp_Support"
        resources.ApplyResources(Me.mnuHelp_Support, "mnuHelp_Support")
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(Me.ToolStripSeparator8, "ToolStripSeparator8")
        '
        'mnuHelp_Manual
        '
        Me.mnuHelp_Manual.Image = Global.synolor.My.Resources.Resources.DynamicHelp_5659
        Me.mnuHelp_Manual.Name = "mnuHelp_Manual"
        resources.ApplyResources(Me.mnuHelp_Manual, "mnuHelp_Manual")
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(Me.ToolStripSeparator11, "ToolStripSeparator11")
        '
        'mnuHelp_Language
        '
        Me.mnuHelp_Language.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuHelp_Language_Svenska, Me.mnuHelp_Language_English})
        Me.mnuHelp_Language.Name = "mnuHelp_Language"
        resources.ApplyResources(Me.mnuHelp_Language, "mnuHelp_Language")
        '
        'mnuHelp_Language_Svenska
        '
        Me.mnuHelp_Language_Svenska.Image = Global.synolor.My.Resources.Resources.se
        Me.mnuHelp_Language_Svenska.Name = "mnuHelp_Language_Svenska"
        resources.ApplyResources(Me.mnuHelp_Language_Svenska, "mnuHelp_Language_Svenska")
        '
        'mnuHelp_Language_English
        '
        Me.mnuHelp_Language_English.Image = Global.synolor.My.Resources.Resources.gb
        Me.mnuHelp_Language_English.Name = "mnuHelp_Language_English"
        resources.ApplyResources(Me.mnuHelp_Language_English, "mnuHelp_Language_English")
        '
        'mnuHelp_LanguageSeparator
        '
        Me.mnuHelp_LanguageSeparator.Name = "mnuHelp_LanguageSeparator"
        resources.ApplyResources(Me.mnuHelp_LanguageSeparator, "mnuHelp_LanguageSeparator")
        '
        'mnuHelp_License
        '
        Me.mnuHelp_License.Image = Global.synolor.My.Resources.Resources.UniqueKey_8270
        Me.mnuHelp_License.Name = "mnuHelp_License"
        resources.ApplyResources(Me.mnuHelp_License, "mnuHelp_License")
        '
        'mnuInput
        '
        Me.mnuInput.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuIndata_Guiden, Me.ToolStripSeparator10, Me.mnuGrunddata, Me.mnuInput_MaterialProperties, Me.mnuInput_CrossSection, Me.mnuInput_CrossSectionVariations, Me.mnuInput_Parameters, Me.mnuInput_RebarLayers})
        Me.mnuInput.Name = "mnuInput"
        resources.ApplyResources(Me.mnuInput, "mnuInput")
        '
        'mnuIndata_Guiden
        '
        Me.mnuIndata_Guiden.Name = "mnuIndata_Guiden"
        resources.ApplyResources(Me.mnuIndata_Guiden, "mnuIndata_Guiden")
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(Me.ToolStripSeparator10, "ToolStripSeparator10")
        '
        'mnuGrunddata
        '
        Me.mnuGrunddata.Name = "mnuGrunddata"
        resources.ApplyResources(Me.mnuGrunddata, "mnuGrunddata")
        '
        'mnuInput_MaterialProperties
        '
        Me.mnuInput_MaterialProperties.Name = "mnuInput_MaterialProperties"
        resources.ApplyResources(Me.mnuInput_MaterialProperties, "mnuInput_MaterialProperties")
        '
        'mnuInput_CrossSection
        '
        Me.mnuInput_CrossSection.Name = "mnuInput_CrossSection"
        resources.ApplyResources(Me.mnuInput_CrossSection, "mnuInput_CrossSection")
        '
        'mnuInput_CrossSectionVariations
        '
        Me.mnuInput_CrossSectionVariations.Name = "mnuInput_CrossSectionVariations"
        resources.ApplyResources(Me.mnuInput_CrossSectionVariations, "mnuInput_CrossSectionVariations")
        '
        'mnuInput_Parameters
        '
        Me.mnuInput_Parameters.Name = "mnuInput_Parameters"
        resources.ApplyResources(Me.mnuInput_Parameters, "mnuInput_Parameters")
        '
        'mnuInput_RebarLayers
        '
        Me.mnuInput_RebarLayers.Name = "mnuInput_RebarLayers"
        resources.ApplyResources(Me.mnuInput_RebarLayers, "mnuInput_RebarLayers")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuArkiv, Me.mnuInput, Me.mnuSectionForces, Me.mnuResults, Me.mnuHelp})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'mnuSectionForces
        '
        Me.mnuSectionForces.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSectionForces_ULS, Me.mnuSectionForces_SLS, Me.mnuSectionForces_ReductionOverSupport})
        Me.mnuSectionForces.Name = "mnuSectionForces"
        resources.ApplyResources(Me.mnuSectionForces, "mnuSectionForces")
        '
        'mnuSectionForces_ULS
        '
        Me.mnuSectionForces_ULS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSectionForces_ULS_Bending, Me.mnuSectionForces_ULS_Shear})
        Me.mnuSectionForces_ULS.Name = "mnuSectionForces_ULS"
        resources.ApplyResources(Me.mnuSectionForces_ULS, "mnuSectionForces_ULS")
        '
        'mnuSectionForces_ULS_Bending
        '
        Me.mnuSectionForces_ULS_Bending.Name = "mnuSectionForces_ULS_Bending"
        resources.ApplyResources(Me.mnuSectionForces_ULS_Bending, "mnuSectionForces_ULS_Bending")
        '
        'mnuSectionForces_ULS_Shear
        '
        Me.mnuSectionForces_ULS_Shear.Name = "mnuSectionForces_ULS_Shear"
        resources.ApplyResources(Me.mnuSectionForces_ULS_Shear, "mnuSectionForces_ULS_Shear")
        '
        'mnuSectionForces_SLS
        '
        Me.mnuSectionForces_SLS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSectionForces_SLS_CrackControl, Me.mnuSectionForces_SLS_CrackWidth})
        Me.mnuSectionForces_SLS.Name = "mnuSectionForces_SLS"
        resources.ApplyResources(Me.mnuSectionForces_SLS, "mnuSectionForces_SLS")
        '
        'mnuSectionForces_SLS_CrackControl
        '
        Me.mnuSectionForces_SLS_CrackControl.Name = "mnuSectionForces_SLS_CrackControl"
        resources.ApplyResources(Me.mnuSectionForces_SLS_CrackControl, "mnuSectionForces_SLS_CrackControl")
        '
        'mnuSectionForces_SLS_CrackWidth
        '
        Me.mnuSectionForces_SLS_CrackWidth.Name = "mnuSectionForces_SLS_CrackWidth"
        resources.ApplyResources(Me.mnuSectionForces_SLS_CrackWidth, "mnuSectionForces_SLS_CrackWidth")
        '
        'mnuSectionForces_ReductionOverSupport
        '
        Me.mnuSectionForces_ReductionOverSupport.Name = "mnuSectionForces_ReductionOverSupport"
        resources.ApplyResources(Me.mnuSectionForces_ReductionOverSupport, "mnuSectionForces_ReductionOverSupport")
        '
        'mnuResults
        '
        Me.mnuResults.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResults_Bending, Me.mnuResults_Shear, Me.mnuResults_Shear_ReinforcementSketch, Me.mnuResults_Report, Me.mnuResults_Printsettings, Me.ToolStripSeparator9, Me.mnuResults_CopyToClipboard})
        Me.mnuResults.Name = "mnuResults"
        resources.ApplyResources(Me.mnuResults, "mnuResults")
        '
        'mnuResults_Bending
        '
        Me.mnuResults_Bending.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResults_Bending_DesignForces, Me.mnuResults_Bending_Reinforcement, Me.mnuResults_Bending_ReinforcementSpecification})
        Me.mnuResults_Bending.Name = "mnuResults_Bending"
        resources.ApplyResources(Me.mnuResults_Bending, "mnuResults_Bending")
        '
        'mnuResults_Bending_DesignForces
        '
        Me.mnuResults_Bending_DesignForces.Name = "mnuResults_Bending_DesignForces"
        resources.ApplyResources(Me.mnuResults_Bending_DesignForces, "mnuResults_Bending_DesignForces")
        '
        'mnuResults_Bending_Reinforcement
        '
        Me.mnuResults_Bending_Reinforcement.Name = "mnuResults_Bending_Reinforcement"
        resources.ApplyResources(Me.mnuResults_Bending_Reinforcement, "mnuResults_Bending_Reinforcement")
        '
        'mnuResults_Bending_ReinforcementSpecification
        '
        Me.mnuResults_Bending_ReinforcementSpecification.Name = "mnuResults_Bending_ReinforcementSpecification"
        resources.ApplyResources(Me.mnuResults_Bending_ReinforcementSpecification, "mnuResults_Bending_ReinforcementSpecification")
        '
        'mnuResults_Shear
        '
        Me.mnuResults_Shear.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuResults_Shear_DesignForces, Me.mnuResults_Shear_Reinforcement})
        Me.mnuResults_Shear.Name = "mnuResults_Shear"
        resources.ApplyResources(Me.mnuResults_Shear, "mnuResults_Shear")
        '
        'mnuResults_Shear_DesignForces
        '
        Me.mnuResults_Shear_DesignForces.Name = "mnuResults_Shear_DesignForces"
        resources.ApplyResources(Me.mnuResults_Shear_DesignForces, "mnuResults_Shear_DesignForces")
        '
        'mnuResults_Shear_Reinforcement
        '
        Me.mnuResults_Shear_Reinforcement.Name = "mnuResults_Shear_Reinforcement"
        resources.ApplyResources(Me.mnuResults_Shear_Reinforcement, "mnuResults_Shear_Reinforcement")
        '
        'mnuResults_Shear_ReinforcementSketch
        '
        Me.mnuResults_Shear_ReinforcementSketch.Name = "mnuResults_Shear_ReinforcementSketch"
        resources.ApplyResources(Me.mnuResults_Shear_ReinforcementSketch, "mnuResults_Shear_ReinforcementSketch")
        '
        'mnuResults_Report
        '
        Me.mnuResults_Report.Image = Global.synolor.My.Resources.Resources.PrintPreviewDialogControl_699
        Me.mnuResults_Report.Name = "mnuResults_Report"
        resources.ApplyResources(Me.mnuResults_Report, "mnuResults_Report")
        '
        'mnuResults_Printsettings
        '
        Me.mnuResults_Printsettings.Name = "mnuResults_Printsettings"
        resources.ApplyResources(Me.mnuResults_Printsettings, "mnuResults_Printsettings")
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(Me.ToolStripSeparator9, "ToolStripSeparator9")
        '
        'mnuResults_CopyToClipboard
        '
        Me.mnuResults_CopyToClipboard.Image = Global.synolor.My.Resources.Resources.Copy_6524
        Me.mnuResults_CopyToClipboard.Name = "mnuResults_CopyToClipboard"
        resources.ApplyResources(Me.mnuResults_CopyToClipboard, "mnuResults_CopyToClipboard")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.buttonNew, Me.buttonOpen, Me.buttonSave, Me.ToolStripSeparator4, Me.buttonPrint, Me.ToolStripSeparator5, Me.buttonGuiden, Me.ToolStripSeparator12, Me.buttonGenerateRebars, Me.ToolStripSeparator7, Me.buttonArrangeRebars, Me.buttonArrangeStirrups, Me.buttonShearDimParam, Me.ToolStripSeparator13, Me.buttonDwg, Me.ToolStripSeparator14, Me.buttonReCalc})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'buttonNew
        '
        Me.buttonNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonNew.Image = Global.synolor.My.Resources.Resources.NewFile_6276
        resources.ApplyResources(Me.buttonNew, "buttonNew")
        Me.buttonNew.Name = "buttonNew"
        '
        'buttonOpen
        '
        Me.buttonOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonOpen.Image = Global.synolor.My.Resources.Resources.Open_6529
        resources.ApplyResources(Me.buttonOpen, "buttonOpen")
        Me.buttonOpen.Name = "buttonOpen"
        '
        'buttonSave
        '
        Me.buttonSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonSave.Image = Global.synolor.My.Resources.Resources.Save_6530
        resources.ApplyResources(Me.buttonSave, "buttonSave")
        Me.buttonSave.Name = "buttonSave"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'buttonPrint
        '
        Me.buttonPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.buttonPrint.Image = Global.synolor.My.Resources.Resources.Print_11009
        resources.ApplyResources(Me.buttonPrint, "buttonPrint")
        Me.buttonPrint.Name = "buttonPrint"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        '
        'buttonGuiden
        '
        Me.buttonGuiden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.buttonGuiden, "buttonGuiden")
        Me.buttonGuiden.Name = "buttonGuiden"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(Me.ToolStripSeparator12, "ToolStripSeparator12")
        '
        'buttonGenerateRebars
        '
        Me.buttonGenerateRebars.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.buttonGenerateRebars, "buttonGenerateRebars")
        Me.buttonGenerateRebars.Name = "buttonGenerateRebars"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        '
        'buttonArrangeRebars
        '
        Me.buttonArrangeRebars.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.buttonArrangeRebars, "buttonArrangeRebars")
        Me.buttonArrangeRebars.Name = "buttonArrangeRebars"
        '
        'buttonArrangeStirrups
        '
        Me.buttonArrangeStirrups.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.buttonArrangeStirrups, "buttonArrangeStirrups")
        Me.buttonArrangeStirrups.Name = "buttonArrangeStirrups"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        resources.ApplyResources(Me.ToolStripSeparator13, "ToolStripSeparator13")
        '
        'buttonDwg
        '
        Me.buttonDwg.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.buttonDwg, "buttonDwg")
        Me.buttonDwg.Name = "buttonDwg"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(Me.ToolStripSeparator14, "ToolStripSeparator14")
        '
        'buttonReCalc
        '
        Me.buttonReCalc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.buttonReCalc, "buttonReCalc")
        Me.buttonReCalc.Name = "buttonReCalc"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statusFilePath, Me.ToolStripStatusLabel2})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'statusFilePath
        '
        Me.statusFilePath.Name = "statusFilePath"
        resources.ApplyResources(Me.statusFilePath, "statusFilePath")
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        resources.ApplyResources(Me.ToolStripStatusLabel2, "ToolStripStatusLabel2")
        '
        'pictGrafik
        '
        resources.ApplyResources(Me.pictGrafik, "pictGrafik")
        Me.pictGrafik.Name = "pictGrafik"
        Me.pictGrafik.TabStop = False
        '
        'PictureBoxHolderPanel
        '
        resources.ApplyResources(Me.PictureBoxHolderPanel, "PictureBoxHolderPanel")
        Me.PictureBoxHolderPanel.Controls.Add(Me.Label1)
        Me.PictureBoxHolderPanel.Controls.Add(Me.pictGrafik)
        Me.PictureBoxHolderPanel.Name = "PictureBoxHolderPanel"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'buttonShearDimParam
        '
        Me.buttonShearDimParam.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.buttonShearDimParam, "buttonShearDimParam")
        Me.buttonShearDimParam.Name = "buttonShearDimParam"
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.PictureBoxHolderPanel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Name = "frmMain"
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
    Friend WithEvents mnuArkiv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuArkiv_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_About As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_Support As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuIndata_Guiden As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuArkiv_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArkiv_Information As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuArkiv_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuInput_MaterialProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput_CrossSection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents buttonOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonGuiden As System.Windows.Forms.ToolStripButton
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statusFilePath As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pictGrafik As System.Windows.Forms.PictureBox
    Friend WithEvents mnuInput_CrossSectionVariations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents buttonNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuSectionForces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResults As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents buttonGenerateRebars As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonArrangeRebars As System.Windows.Forms.ToolStripButton
    Friend WithEvents buttonArrangeStirrups As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuInput_Parameters As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuInput_RebarLayers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSectionForces_ULS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSectionForces_ULS_Bending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSectionForces_ULS_Shear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSectionForces_SLS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSectionForces_SLS_CrackControl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSectionForces_SLS_CrackWidth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSectionForces_ReductionOverSupport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResults_Bending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResults_Bending_DesignForces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResults_Bending_Reinforcement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResults_Bending_ReinforcementSpecification As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResults_Shear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResults_Shear_DesignForces As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResults_Shear_Reinforcement As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuResults_Report As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp_License As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_Language As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_Language_Svenska As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_Language_English As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp_LanguageSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuHelp_Manual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuResults_Printsettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuResults_Shear_ReinforcementSketch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents buttonDwg As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuResults_CopyToClipboard As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBoxHolderPanel As System.Windows.Forms.Panel
    Friend WithEvents buttonReCalc As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnuGrunddata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents buttonShearDimParam As ToolStripButton
End Class
