''' <summary>
''' The main window of Snittkontroll trä: the input dialogs (alone or in the guide), the EC5 check
''' of the section for every section force, the report.
''' </summary>
Public Class frmMain

    Public Sub New()
        InitializeComponent()
        Me.Text = Application.ProductName
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cyraDex.frm.MeGetSize(Me)
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
        ' The caption and status bar are set only after the recent-file list exists.
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    ''' <summary>The input into the objects and a new check (CheckModifierad).</summary>
    Private Sub Modifierad()
        ' Every input path ends here, so the check is rerun after each dialog and each file read.
        cyraDex.Construction.CheckModifierad()
    End Sub

    Public Sub OpenRecentFile()
        ' Called by clsRecentFiles after it has read a recent file into the model.
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub OpenFile()
        cyraDex.RecentFiles.OpenInputfile()
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub SaveFile()
        cyraDex.RecentFiles.SaveInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub mnuArkiv_Open_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click
        OpenFile()
    End Sub
    Private Sub mnuArkiv_Save_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Save.Click
        SaveFile()
    End Sub
    Private Sub mnuArkiv_SaveAs_Click(sender As Object, e As EventArgs) Handles mnuArkiv_SaveAs.Click
        ' Save As can change the file name, so the caption is refreshed afterwards.
        cyraDex.RecentFiles.SaveAsInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub
    Private Sub mnuArkiv_Information_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Information.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub
    ''' <summary>
    ''' End stops the process at once, without FormClosing events or any further code in the forms.
    ''' </summary>
    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub

    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click
        Guiden()
    End Sub
    Private Sub mnuIndata_Material_Click(sender As Object, e As EventArgs) Handles mnuIndata_Material.Click
        ' The dialog is given the current section before it is shown, as in step 1 of the guide.
        dlgTra.tra = cyraDex.Construction.Section
        cyraDex.frm.ShowDlgModal(Me, dlgTra)
        Modifierad()
    End Sub
    Private Sub mnuIndata_Snittkrafter_Click(sender As Object, e As EventArgs) Handles mnuIndata_Snittkrafter.Click
        cyraDex.frm.ShowDlgModal(Me, dlgSnittkrafter)
        Modifierad()
    End Sub

    ''' <summary>
    ''' Steps 1 to 3 are material, section forces and design. Föregående from step 1, Nästa from
    ''' step 3 or closing a dialog ends the guide.
    ''' </summary>
    Private Sub Guiden()
        ' nIndata is the step, from 1 to 3. The loop ends as soon as it leaves that range.
        Dim nIndata As Integer = 1
        Dim enumDlgstatus As enumDialogStatus

        ' BeginGuide and EndGuide bracket the loop. An eBreak exit still reaches EndGuide.
        cyraDex.frm.BeginGuide()
        ' Trace: eNext on step 3 makes nIndata 4 and ends the guide; ePrevious on step 1 makes it
        ' 0 and also ends it.
        While nIndata > 0 And nIndata < 4
            Select Case nIndata
                Case 1
                    dlgTra.tra = cyraDex.Construction.Section
                    cyraDex.frm.ShowDlgModal(Me, dlgTra)
                    enumDlgstatus = dlgTra.Status
                Case 2
                    cyraDex.frm.ShowDlgModal(Me, dlgSnittkrafter)
                    enumDlgstatus = dlgSnittkrafter.Status
                Case 3
                    dlgEc5Dim.Tra = cyraDex.Construction.Section
                    cyraDex.frm.ShowDlgModal(Me, dlgEc5Dim)
                    enumDlgstatus = dlgEc5Dim.Status
            End Select
            ' The check is rerun after every step, whatever the status, so edits made before
            ' Föregående are kept as well.
            Modifierad()
            ' Any other status value leaves nIndata unchanged, so the same dialog is shown again.
            Select Case enumDlgstatus
                Case enumDialogStatus.ePrevious
                    nIndata -= 1
                Case enumDialogStatus.eNext
                    nIndata += 1
                Case enumDialogStatus.eBreak
                    Exit While
            End Select
        End While
        cyraDex.frm.EndGuide()
    End Sub

    Private Sub mnuDimensionera_Dimensionera_Click(sender As Object, e As EventArgs) Handles mnuDimensionera_Dimensionera.Click
        ' The section is passed again so the dialog works on the object the model holds now.
        dlgEc5Dim.Tra = cyraDex.Construction.Section
        cyraDex.frm.ShowDlgModal(Me, dlgEc5Dim)
        Modifierad()
    End Sub

    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapport.Click
        PreViewReport()
    End Sub

    ''' <summary>The report of the check (clsEc501.Report); clsGraphics draws no page.</summary>
    Private Sub PreViewReport()
        ' An empty page list means the preview has no drawing pages and shows only the report.
        cyraDex.Construction.Typ = enumRapportTyp.eRapport_Standard
        cyraDex.Construction.Graphics.PageNumbers = New List(Of Integer)
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
    End Sub

    Private Sub mnuHjalp_Om_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub
    Private Sub mnuHjalp_Arende_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub
    Private Sub mnuHjalp_Anvandarmanual_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Anvandarmanual.Click
        ' Opens the user manual through cyraDex.Info.
        cyraDex.Info.ManualWebService()
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Toolbar buttons are matched by their Name, so renaming one in the designer silently
        ' disconnects it.
        Select Case e.ClickedItem.Name
            Case "buttonOpen"
                OpenFile()
            Case "buttonSave"
                SaveFile()
            Case "buttonPrint"
                PreViewReport()
            Case "buttonGuiden"
                Guiden()
        End Select
    End Sub
End Class
