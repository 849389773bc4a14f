''' <summary>
''' Helper for the forms of a program: shows its dialogs (modal, at the mouse, at a point),
''' gives the standard button captions in the current language, keeps the guide state, the
''' caption and status bar of the main form, the window sizes between runs and the licence check.
''' The diagram members are in clsfrmDiagram.vb.
''' </summary>
Partial Public Class clsfrm
    Public Shared CurrentLanguage As enumLanguage = enumLanguage.Sv
    ''' <summary>True in a running Windows Forms program: then input errors are shown in a message box.</summary>
    Public Shared bWindowsform As Boolean = True
    ''' <summary>True while the guide (BeginGuide..EndGuide) leads the user through the dialogs.</summary>
    Public Shared Guiden As Boolean = False

#Region "Visa dialoger"
    ''' <summary>Shows a dialog without blocking its owner, centred over it.</summary>
    Public Sub ShowDlg(ByVal owner As Form, ByVal dlg As Form)
        dlg.StartPosition = FormStartPosition.CenterParent
        If dlg.Visible Then
            dlg.Activate()
        Else
            dlg.Show(owner)
        End If
    End Sub

    ''' <summary>
    ''' Shows a dialog modally, centred over its owner. ShowDialog creates the window anew each
    ''' time, so the dialog's Load and Shown run on every show of the same (default) instance; the
    ''' dialog only hides itself, so the caller reads its Status and fields afterwards.
    ''' </summary>
    Public Sub ShowDlgModal(ByVal owner As Form, ByVal dlg As Form)
        dlg.StartPosition = FormStartPosition.CenterParent
        ShowModal(owner, dlg)
    End Sub

    ''' <summary>
    ''' Shows a dialog modally with its upper left corner at the point (x, y) of control (the
    ''' mouse position in a picture).
    ''' </summary>
    Public Sub ShowDlgMouse(ByVal owner As Form, ByVal control As Control, ByVal dlg As Form, ByVal x As Single, ByVal y As Single)
        ShowAt(owner, dlg, control.PointToScreen(New Point(CInt(x), CInt(y))))
    End Sub

    ''' <summary>Shows a dialog modally with its upper left corner at the point (x, y) of owner.</summary>
    Public Sub ShowDlgXY(ByVal owner As Form, ByVal dlg As Form, ByVal x As Single, ByVal y As Single)
        ShowAt(owner, dlg, owner.PointToScreen(New Point(CInt(x), CInt(y))))
    End Sub

    Private Sub ShowAt(ByVal owner As Form, ByVal dlg As Form, ByVal p As Point)
        ' The dialog is kept on the screen that holds the point.
        Dim r As Rectangle = Screen.FromPoint(p).WorkingArea
        p.X = Math.Max(r.Left, Math.Min(p.X, r.Right - dlg.Width))
        p.Y = Math.Max(r.Top, Math.Min(p.Y, r.Bottom - dlg.Height))
        dlg.StartPosition = FormStartPosition.Manual
        dlg.Location = p
        ShowModal(owner, dlg)
    End Sub

    Private Sub ShowModal(ByVal owner As Form, ByVal dlg As Form)
        ' An owner that is not yet shown (a main form checking the licence in its constructor)
        ' cannot own the dialog.
        If owner IsNot Nothing AndAlso owner.Visible Then
            dlg.ShowDialog(owner)
            ' Under Mono a dialog that ends by hiding itself leaves its owner disabled.
            owner.Enabled = True
        Else
            If dlg.StartPosition = FormStartPosition.CenterParent Then dlg.StartPosition = FormStartPosition.CenterScreen
            dlg.ShowDialog()
        End If
    End Sub
#End Region

#Region "Knappar och guiden"
    ''' <summary>
    ''' The OK and back buttons of an input dialog: in the guide "Nästa >" and "< Föregående"
    ''' (the dialog sets Status eNext or ePrevious); otherwise "OK" (or sOKText) and no back button.
    ''' </summary>
    Public Sub SetOkAndBackaButton(ByVal OKButton As Button, ByVal btnBacka As Button, Optional ByVal sOKText As String = Nothing)
        If Guiden Then
            OKButton.Text = OKButtonCaptionNasta()
            btnBacka.Text = If(CurrentLanguage = enumLanguage.Sv, "< &Föregående", "< &Previous")
            btnBacka.Visible = True
        Else
            OKButton.Text = If(sOKText = Nothing, "OK", sOKText)
            btnBacka.Visible = False
        End If
    End Sub

    Public Function OKButtonCaptionStang() As String
        If CurrentLanguage = enumLanguage.Sv Then Return "Stäng" Else Return "Close"
    End Function

    Public Function OKButtonCaptionNasta() As String
        If CurrentLanguage = enumLanguage.Sv Then Return "&Nästa >" Else Return "&Next >"
    End Function

    Public Function OKButtonCaptionReCalc() As String
        If CurrentLanguage = enumLanguage.Sv Then Return "Beräkna om" Else Return "Recalculate"
    End Function

    Public Sub BeginGuide()
        Guiden = True
    End Sub

    Public Sub EndGuide()
        Guiden = False
    End Sub
#End Region

#Region "Huvudformuläret"
    ''' <summary>
    ''' The caption shows the program and the file (sFilePath, else the open input file); the
    ''' status bar shows the full path in its first field and the licence in its second.
    ''' </summary>
    Public Sub SetCaptionAndStatusBar(ByVal frm As Form, ByVal statusStrip As StatusStrip, Optional ByVal sFilePath As String = Nothing)
        If sFilePath = Nothing Then sFilePath = cyraDex.Info.FilePath
        If sFilePath = Nothing Then
            frm.Text = Application.ProductName
        Else
            frm.Text = Application.ProductName & " - " & System.IO.Path.GetFileName(sFilePath.Replace("\", System.IO.Path.DirectorySeparatorChar))
        End If
        If statusStrip Is Nothing Then Exit Sub
        If statusStrip.Items.Count > 0 Then statusStrip.Items(0).Text = sFilePath
        If statusStrip.Items.Count > 1 Then
            If cyraDex.Info.LicensUtgangsDatum.ToBinary() <> 0 Then
                statusStrip.Items(1).Text = cyraDex.Licens.GetStrings("license") & cyraDex.Info.LicensUtgangsDatum.ToString("yyyy-MM-dd")
            Else
                statusStrip.Items(1).Text = cyraDex.Licens.GetStrings("noLicenseSaved")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Puts the form at the size and position it had when it was last closed (kept per program
    ''' and form in the registry), and keeps them again when it closes.
    ''' </summary>
    Public Sub MeGetSize(ByVal frm As Form)
        Dim sApp As String = My.Application.Info.AssemblyName
        Dim sSection As String = "Size_" & frm.Name
        Dim iWidth As Integer = CInt(GetSetting(sApp, sSection, "Width", "0"))
        If iWidth > 0 Then
            Dim r As New Rectangle(CInt(GetSetting(sApp, sSection, "Left", "0")), CInt(GetSetting(sApp, sSection, "Top", "0")),
                                   iWidth, CInt(GetSetting(sApp, sSection, "Height", "0")))
            ' Only where it is still (partly) on a screen.
            If Screen.FromRectangle(r).WorkingArea.IntersectsWith(r) Then
                frm.StartPosition = FormStartPosition.Manual
                frm.Bounds = r
            End If
            If GetSetting(sApp, sSection, "Maximized", "False") = "True" Then frm.WindowState = FormWindowState.Maximized
        End If
        RemoveHandler frm.FormClosing, AddressOf Form_Closing
        AddHandler frm.FormClosing, AddressOf Form_Closing
    End Sub

    Private Sub Form_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs)
        MeSetSize(CType(sender, Form))
    End Sub

    ''' <summary>Keeps the size and position of the form for the next MeGetSize.</summary>
    Public Sub MeSetSize(ByVal frm As Form)
        Dim sApp As String = My.Application.Info.AssemblyName
        Dim sSection As String = "Size_" & frm.Name
        Dim r As Rectangle = If(frm.WindowState = FormWindowState.Normal, frm.Bounds, frm.RestoreBounds)
        If r.Width <= 0 Or r.Height <= 0 Then Exit Sub
        SaveSetting(sApp, sSection, "Left", r.Left.ToString())
        SaveSetting(sApp, sSection, "Top", r.Top.ToString())
        SaveSetting(sApp, sSection, "Width", r.Width.ToString())
        SaveSetting(sApp, sSection, "Height", r.Height.ToString())
        SaveSetting(sApp, sSection, "Maximized", (frm.WindowState = FormWindowState.Maximized).ToString())
    End Sub
#End Region

#Region "Licens"
    ''' <summary>
    ''' The licence check of every main form: with a valid licence nothing happens; otherwise the
    ''' licence dialog is shown modally (it ends the program when the licence is missing or has
    ''' expired, and warns when it expires soon).
    ''' </summary>
    Public Sub CheckLicensStatus(ByVal frm As Form, ByVal dlgLicens As Form)
        If cyraDex.Licens.CheckThisApplicationsLicenseWithUpdateLicensFromServer() <> enumLicensStatus.eLicenseOk Then
            ShowDlgModal(frm, dlgLicens)
        End If
    End Sub
#End Region
End Class
