''' <summary>
''' Main window that draws a cross-section picture, opens the input and result dialogs, and runs the
''' file commands through the shared cyraDex helpers. Most input commands show a modal dialog and
''' then call Modifierad, which checks the construction's state and rebuilds drawObjects with
''' Graphics.Create. It then invalidates pictGrafik so that Paint plots the new list. Guiden walks
''' five dialogs in a fixed order, with back, next and break. The shared Graphics.Diagram setting is
''' switched to printer mode by PreViewReport and back to section mode by DrawGraphics, so each
''' rebuild must set it first.
''' </summary>
Public Class frmMain

#Region "Private Definitions"
    ''' <summary>
    ''' Filled only by Graphics.Create in DrawGraphics and read by Paint, so a repaint shows
    ''' whatever the last rebuild left here.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Dim ToolTipText As New ToolTip()
#End Region

#Region "Construktor"
    Public Sub New()
        ' Denna metod krävs av designern.
        InitializeComponent()
        ' Lägg till eventuell initialiseringskod efter anropet InitializeComponent().
        pictGrafik.BackColor = Color.Beige
        Me.Text = Application.ProductName
        ' The three edge settings on the shared dialog are switched on once here, before the
        ' license status check runs.
        dlgBetong.SetArmeringKantMed(enumKant.eok, True)
        dlgBetong.SetArmeringKantMed(enumKant.euk, True)
        dlgBetong.SetArmeringKantMed(enumKant.ebyg, True)
        '
        Call cyraDex.frm.CheckLicensStatus(Me, dlgLicens)

    End Sub
#End Region

#Region "Grafik"
    Private Sub pictGrafik_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pictGrafik.Paint
        ' Clearing to LightGray covers the whole surface, so the Beige back color set in the
        ' constructor is painted over on every repaint.
        e.Graphics.Clear(Color.LightGray)
        For Each drawObject In drawObjects
            drawObject.Plot(e.Graphics, True, False)
        Next
    End Sub

    Private Sub DrawGraphics()
        ' The current box size is passed to Create, which is why every resize has to call this
        ' again.
        Dim munWidth As Integer = pictGrafik.Width
        Dim munHeight As Integer = pictGrafik.Height
        ' Reset to section mode because PreViewReport leaves the shared setting at printer mode.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eSection
        cyraDex.Construction.Graphics.Create(munWidth, munHeight, drawObjects, False)
        ' Invalidate only queues a repaint; the drawing itself happens in pictGrafik_Paint.
        pictGrafik.Invalidate()
    End Sub
#End Region

#Region "Form"
    Private Sub frmMain_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        cyraDex.frm.MeGetSize(Me)
        ' The form and menu item are assigned before CreateOpenRecentList so that the list is
        ' built into this form's menu.
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = Me.mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
    End Sub

    ''' <summary>
    ''' Handles Resize rather than ResizeEnd, so it runs on every step of a drag. The box keeps
    ''' fixed margins: an 800 by 600 form gives a 760 by 500 box, and the picture is then rebuilt at
    ''' that size.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.Resize
        pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 100
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        Call DrawGraphics()
    End Sub
#End Region

#Region "Modifierad"
    ''' <summary>
    ''' Public and without a handler. It does the same refresh as OpenFile but leaves loading the
    ''' file to the caller.
    ''' </summary>
    Sub OpenRecentFile()
        Call Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    ''' <summary>
    ''' Every input handler calls this after its dialog closes, whatever the dialog's result, so the
    ''' picture always reflects the current construction.
    ''' </summary>
    Private Sub Modifierad()
        cyraDex.Construction.CheckModifierad(False)
        Call DrawGraphics()
    End Sub
#End Region

#Region "Arkiv"
    Private Sub mnuArkiv_OpenFil_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click
        Call OpenFile()
    End Sub

    Private Sub OpenFile()
        ' The file is loaded before the refresh, so the picture and caption show the opened model.
        cyraDex.RecentFiles.OpenInputfile()
        Call Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_Save_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Save.Click
        cyraDex.RecentFiles.SaveInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_SaveAs_Click(sender As Object, e As EventArgs) Handles mnuArkiv_SaveAs.Click
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Dispatch is by the item's Name string. An item whose name matches no case does nothing.
        Select Case e.ClickedItem.Name
            Case "buttonOpen"
                Call OpenFile()
            Case "buttonSave"
                ' Méste spara modellfilen
                cyraDex.RecentFiles.SaveInputfile()
                cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
            Case "buttonPrint"
                Call PreViewReport()
        End Select
    End Sub
#End Region

#Region "Arkiv information"
    Private Sub mnuArkiv_Information_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Information.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub
#End Region

#Region "Arkiv avsluta"
    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub
#End Region

#Region "Guiden"
    Private Sub buttonGuiden_Click(sender As Object, e As EventArgs) Handles buttonGuiden.Click
        Call Guiden()
    End Sub

    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click
        Call Guiden()
    End Sub

    Private Sub Guiden()
        Dim status As enumDialogStatus
        ' Steps 1 to 5 each map to one dialog. Previous on step 1 gives 0 and Next on step 5 gives
        ' 6, and either one ends the loop. For example, 1 Next gives 2, and 2 Previous gives 1.
        Dim iStep As Integer = 1
        '
        cyraDex.frm.BeginGuide()
        '
        While iStep > 0 And iStep < 6
            Select Case iStep
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgBetong)
                    status = dlgBetong.Status
                Case 2
                    cyraDex.frm.ShowDlgModal(Me, dlgParametrar)
                    status = dlgParametrar.Status
                Case 3
                    ' Hands the construction's current section to the dialog before it opens, as
                    ' the menu command does.
                    dlgTvarsnitt.Tvarsnitt = cyraDex.Construction.Tvarsnitt
                    cyraDex.frm.ShowDlgModal(Me, dlgTvarsnitt)
                    status = dlgTvarsnitt.Status
                Case 4
                    cyraDex.frm.ShowDlgModal(Me, dlgSnittkrafter)
                    status = dlgSnittkrafter.Status
                Case 5
                    cyraDex.frm.ShowDlgModal(Me, dlgArmeringsmangd2ax)
                    status = dlgArmeringsmangd2ax.Status
            End Select
            '
            Select Case status
                Case enumDialogStatus.ePrevious
                    iStep = iStep - 1
                Case enumDialogStatus.eNext
                    iStep = iStep + 1
                Case enumDialogStatus.eBreak
                    Exit While
            End Select
        End While
        '
        cyraDex.frm.EndGuide()
        Call Modifierad()
    End Sub
#End Region

#Region "Om dialog"
    Private Sub mnuHjalp_Om_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub
#End Region

#Region "Ärende dialog"
    Private Sub mnuHjalp_Arende_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub
#End Region

#Region "Preview"
    Private Sub PreViewReport()
        With cyraDex.Construction.Graphics
            ' This printer setting stays in force until the next DrawGraphics resets it.
            .Diagram = enumGraphics.ePrinter
            ' Pages 1 and 2 are requested for the preview.
            .PageNumbers = New List(Of Integer) From {1, 2}
        End With
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
    End Sub
#End Region

#Region "PrintPreview"
    Private Sub mnuVisa_Resultat_Click(sender As Object, e As EventArgs) Handles mnuVisa_Resultat.Click
        Call PreViewReport()
    End Sub
#End Region

#Region "Indata betong och armering"
    Private Sub mnuIndata_BetongArmering_Click(sender As Object, e As EventArgs) Handles mnuIndata_BetongArmering.Click
        ' Same pattern as the other input commands: show modally, then refresh through Modifierad.
        cyraDex.frm.ShowDlgModal(Me, dlgBetong)
        Call Modifierad()
    End Sub
#End Region

    Private Sub mnuIndata_Tvarsnitt_Click(sender As Object, e As EventArgs) Handles mnuIndata_Tvarsnitt.Click
        ' Set before showing so that the dialog starts from the current model's section.
        dlgTvarsnitt.Tvarsnitt = cyraDex.Construction.Tvarsnitt
        cyraDex.frm.ShowDlgModal(Me, dlgTvarsnitt)
        Call Modifierad()
    End Sub

    Private Sub mnuIndata_Snittkrafter_Click(sender As Object, e As EventArgs) Handles mnuIndata_Snittkrafter.Click
        cyraDex.frm.ShowDlgModal(Me, dlgSnittkrafter)
        Call Modifierad()
    End Sub

    Private Sub mnuIndata_Parametrar_Click(sender As Object, e As EventArgs) Handles mnuIndata_Parametrar.Click
        cyraDex.frm.ShowDlgModal(Me, dlgParametrar)
        Call Modifierad()
    End Sub

    Private Sub mnuIndata_ArmeringsmangdOU_Click(sender As Object, e As EventArgs) Handles mnuIndata_ArmeringsmangdOU.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArmeringsmangd2ax)
        Call Modifierad()
    End Sub

    Private Sub mnuIndata_ArmeringsmangdExtra_Click(sender As Object, e As EventArgs) Handles mnuIndata_ArmeringsmangdExtra.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArmeringsAreaYZ)
        Call Modifierad()
    End Sub

    Private Sub mnuIndata_AnordningArmering_Click(sender As Object, e As EventArgs) Handles mnuIndata_AnordningArmering.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAntalJarnPerLager)
        Call Modifierad()
    End Sub

    Private Sub mnuIndata_AvvikandeArmeringsdiameter_Click(sender As Object, e As EventArgs) Handles mnuIndata_AvvikandeArmeringsdiameter.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAvvikandeArmDim)
        Call Modifierad()
    End Sub


    Private Sub mnuDimensionera_Armeringsmangd_Click(sender As Object, e As EventArgs) Handles mnuDimensionera_Armeringsmangd.Click
        ' The refresh runs afterwards, so the picture follows whatever this dialog changed.
        cyraDex.frm.ShowDlgModal(Me, dlgDimensionera)
        Call Modifierad()
    End Sub

    Private Sub mnuVisa_Tvarsnitt_Click(sender As Object, e As EventArgs) Handles mnuVisa_Tvarsnitt.Click
        ' No Modifierad call follows, so closing this window does not rebuild the picture.
        cyraDex.frm.ShowDlgModal(Me, frmTvarsnitt2ax)
    End Sub


    Private Sub mnuHjalp_Användarmanual_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Användarmanual.Click
        cyraDex.Info.ManualWebService(Nothing)
    End Sub

    Private Sub mnuHjalp_Licens_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Licens.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLicens)
        ' The caption and status bar are refreshed after the license dialog closes, as they are
        ' after the file commands.
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuResultat_KopieraTillKlippbordet_Click(sender As Object, e As EventArgs) Handles mnuResultat_KopieraTillKlippbordet.Click
        ' Copies the picture box's current contents, so it copies what the last rebuild and
        ' repaint drew.
        cyraDex.frm.CopyToClipboard(pictGrafik, 0)
    End Sub

End Class
