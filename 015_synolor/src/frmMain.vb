''' <summary>
''' Main window that routes menu and toolbar commands to shared routines on cyraDex for files,
''' dialogs, help and report preview, and shows the current Nad selection on a toolbar button.
''' Choosing a Nad writes the shared clsEcNad.Nad value, refreshes the button through Nad_show and
''' flags the construction as modified, in that order. After file and licence operations the caption
''' and status bar are rebuilt with SetCaptionAndStatusBar. Window size is restored on Load and
''' stored again when the form closes or when Exit is chosen.
''' </summary>
Public Class frmMain
    '
    ' Main form.
    '
    Dim ToolTipText As New ToolTip                 ' Class to creat tooltip



    '-------------------------------------------------------------------------------------------------------------------------------'
    ' Events
    '-------------------------------------------------------------------------------------------------------------------------------'

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pictGrafik.BackColor = Color.LightGray                      ' Bakgrundsfärg på graf
        Me.Text = Application.ProductName                           ' Set default caption (Application Name)
        ' Runs in the constructor, so the licence check happens before Load restores the window
        ' size or builds the recent-file list.
        cyraDex.frm.CheckLicensStatus(Me, dlgLicens)                 ' Check licensstatatus

    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Stored size settings are applied during Load, before the form is first shown.
        cyraDex.frm.MeGetSize(Me)                                                    ' Get window size settings 
        ' The form and the menu item are assigned before CreateOpenRecentList so that the call has
        ' both to work with.
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent                                    ' Open recent files
            .CreateOpenRecentList()                                                 ' Create list and load if exist
        End With

        ' Called at start so the button image and tooltip match whatever clsEcNad.Nad holds before
        ' any user choice.
        Nad_show()                                                                  ' show selection Nad

    End Sub

    ''' <summary>
    ''' Although named ResizeEnd, it handles Resize and so runs on every size step; with fixed
    ''' margins a form of 800 by 600 gives a picture of 760 by 500.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.Resize

        pictGrafik.Width = (Me.Width - 40)                                  ' Anpassa Bild
        pictGrafik.Height = (Me.Height - 100)                               ' Anpassa Bild
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

    End Sub

    ''' <summary>
    ''' Every Nad handler uses the same order: store the value, refresh the button, then flag the
    ''' change.
    ''' </summary>
    Private Sub Nad_std_Click(sender As Object, e As EventArgs) Handles Nad_std.Click
        clsEcNad.Nad = enumEcNad.eStd
        Nad_show()
        Modifierad()
    End Sub

    Private Sub Nad_eks_10_Click(sender As Object, e As EventArgs) Handles Nad_eks_10.Click
        clsEcNad.Nad = enumEcNad.eSweden_EKS10
        Nad_show()
        Modifierad()
    End Sub

    Private Sub Nad_eks_11_Click(sender As Object, e As EventArgs) Handles Nad_eks_11.Click
        clsEcNad.Nad = enumEcNad.eSweden_EKS11
        Nad_show()
        Modifierad()
    End Sub

    Private Sub Nad_eks_12_Click(sender As Object, e As EventArgs) Handles Nad_eks_12.Click
        clsEcNad.Nad = enumEcNad.eSweden_EKS12
        Nad_show()
        Modifierad()
    End Sub

    Private Sub Nad_BFS2024_6_Click(sender As Object, e As EventArgs) Handles Nad_BFS2024_6.Click
        clsEcNad.Nad = enumEcNad.eSweden_BFS2024_6
        Nad_show()
        Modifierad()
    End Sub

    Private Sub Nad_Norsk_Click(sender As Object, e As EventArgs) Handles Nad_Norsk.Click
        clsEcNad.Nad = enumEcNad.eNorway
        Nad_show()
        Modifierad()
    End Sub

    ''' <summary>
    ''' Maps the current value to the image of its menu item; a value with no Case leaves the
    ''' previous image, while the tooltip is always taken from NAdesc.
    ''' </summary>
    Private Sub Nad_show()
        Select Case clsEcNad.Nad
            Case enumEcNad.eStd
                buttonEcNad.Image = Nad_std.Image
            Case enumEcNad.eSweden_EKS10
                buttonEcNad.Image = Nad_eks_10.Image
            Case enumEcNad.eSweden_EKS11
                buttonEcNad.Image = Nad_eks_11.Image
            Case enumEcNad.eSweden_EKS12
                buttonEcNad.Image = Nad_eks_12.Image
            Case enumEcNad.eSweden_BFS2024_6
                buttonEcNad.Image = Nad_BFS2024_6.Image
            Case enumEcNad.eNorway
                buttonEcNad.Image = Nad_Norsk.Image

        End Select
        buttonEcNad.ToolTipText = clsEcNad.NAdesc()
    End Sub

    ''' <summary>
    ''' Does the same refresh that OpenFile does after opening, without opening anything itself.
    ''' </summary>
    Public Sub OpenRecentFile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        ' Nad
        Nad_show()
    End Sub

    Private Sub Modifierad()
        cyraDex.Construction.Modifierad()
    End Sub

    Private Sub mnuArkiv_OpenFil_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click
        OpenFile()
    End Sub

    ''' <summary>
    ''' The caption and the Nad button are refreshed after opening, so the display follows any Nad
    ''' value the file brings in.
    ''' </summary>
    Private Sub OpenFile()
        ' Open
        cyraDex.RecentFiles.OpenInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        ' Nad
        Nad_show()
    End Sub

    Private Sub mnuArkiv_Save_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Save.Click
        ' Save
        cyraDex.RecentFiles.SaveInputfile()
    End Sub

    ''' <summary>
    ''' The caption is rebuilt after Save As because the file name shown in it can change.
    ''' </summary>
    Private Sub mnuArkiv_SaveAs_Click(sender As Object, e As EventArgs) Handles mnuArkiv_SaveAs.Click
        ' Save as
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)       ' Change caption with filenamn and status info
    End Sub


    Private Sub mnuArkiv_Information_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Information.Click
        ' About
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub

    ''' <summary>
    ''' Size is saved here explicitly because End stops the program at once, without raising
    ''' FormClosing.
    ''' </summary>
    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click
        ' Exit
        cyraDex.frm.MeSetSize(Me)                    ' Save window size settings
        End
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        ' Dispatch is by the item's Name string, so a renamed toolbar item no longer matches and
        ' falls into Case Else.
        Select Case e.ClickedItem.Name                              ' Namn på toolbar objekt
            Case "buttonOpen"
                OpenFile()
            Case "buttonSave"                                       ' Spara som indata fil
                cyraDex.RecentFiles.SaveInputfile()
                cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)     ' Change caption with filenamn and status info
            Case "buttonPrint"                                      ' Preview / Skriv ut
                ' The report type is set before the preview opens, so the preview shows input and
                ' results.
                cyraDex.Construction.Lastnedrakning.Report.RapportTyp = enumRapportTyp.eRPT_Indata_Resultat
                PreViewReport()
            Case Else
                ' T.ex. en separator som ej behöver hantering

        End Select

    End Sub

    Private Sub mnuHjalp_Om_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub

    Private Sub mnuHjalp_Arende_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub

    Protected Overrides Sub Finalize()
        MyBase.Finalize()
    End Sub

    ''' <summary>
    ''' Covers closing through the window itself, which does not pass through the Exit menu.
    ''' </summary>
    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        cyraDex.frm.MeSetSize(Me)                    ' Save window size settings
    End Sub

    Private Sub PreViewReport()
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
    End Sub

    Private Sub mnuIndata_SnittKrafter_Click(sender As Object, e As EventArgs) Handles mnuIndata_Laster.Click
        ' Modifierad is called after the dialog closes, whether or not anything was changed in it.
        cyraDex.frm.ShowDlgModal(Me, dlgLaster)
        Modifierad()
    End Sub

    Private Sub mnuIndata_ProjektunikaLaster_Click(sender As Object, e As EventArgs) Handles mnuIndata_ProjektunikaLaster.Click
        cyraDex.frm.ShowDlgModal(Me, dlgProjektuniklast)
        Modifierad()
    End Sub

    Private Sub mnuRapport_Resultat_Click(sender As Object, e As EventArgs) Handles mnuRapport_Resultat.Click
        ' Does the same as the toolbar print button: sets the report type, then opens the preview.
        cyraDex.Construction.Lastnedrakning.Report.RapportTyp = enumRapportTyp.eRPT_Indata_Resultat
        PreViewReport()
    End Sub

    Private Sub mnuHjalp_Anvandarmanual_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Anvandarmanual.Click

        cyraDex.Info.ManualWebService(Nothing)

    End Sub

    Private Sub mnuHjalp_Licens_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Licens.Click
        ' The caption and status bar are rebuilt after the licence dialog so that any change it
        ' made shows at once.
        cyraDex.frm.ShowDlgModal(Me, dlgLicens)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

End Class
