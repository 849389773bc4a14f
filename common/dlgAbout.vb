''' <summary>
''' Hjälp > Om: the program, its version and licence holder, and the program's description, read
''' row by row from cyraDex.GetAboutText (the headings in bold).
''' </summary>
Public Class dlgAbout

    Private Sub dlgAbout_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Text = If(clsfrm.CurrentLanguage = enumLanguage.Sv, "Om ", "About ") & Application.ProductName
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
        lblProgram.Text = Application.ProductName & "  version " & cyraDex.Info.Version
        lblLicens.Text = cyraDex.Info.Foretag
        If cyraDex.Info.KundNr <> Nothing Then lblLicens.Text &= " (" & cyraDex.Info.KundNr & ")"
        If cyraDex.Info.LicensUtgangsDatum.ToBinary() <> 0 Then
            lblLicens.Text &= vbCrLf & cyraDex.Licens.GetStrings("license") & cyraDex.Info.LicensUtgangsDatum.ToString("yyyy-MM-dd")
        End If
        SkrivText()
    End Sub

    ''' <summary>
    ''' Every program's clscaeApp has GetAboutText(r, szRad, bRubrik), True while row r exists;
    ''' it is reached late-bound, and clscaeApp_bas's (no rows) serves a program whose clscaeApp has none.
    ''' </summary>
    Private Sub SkrivText()
        Dim app As Object = cyraDex
        Dim szRad As String = ""
        Dim bRubrik As Boolean = False
        Dim r As Integer = 0
        rtbText.Clear()
        Do While app.GetAboutText(r, szRad, bRubrik)
            If r > 0 Then rtbText.AppendText(vbCrLf & If(bRubrik, vbCrLf, ""))
            rtbText.SelectionStart = rtbText.TextLength
            rtbText.SelectionFont = New Font(rtbText.Font, If(bRubrik, FontStyle.Bold, FontStyle.Regular))
            rtbText.AppendText(szRad)
            r += 1
        Loop
        rtbText.SelectionStart = 0
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Hide()
    End Sub
End Class
