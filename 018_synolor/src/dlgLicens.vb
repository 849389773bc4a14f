' Shows the application's license state and the stored customer details, and lets the user fetch a
' new license from the server. On Shown the dialog loads its localized text table and calls
' SetLicenseStatusText, which fills the fields and sets colors, captions and the exitOnClose flag
' from the license status. The download button deletes the local license, asks the server for a
' new one and redraws the display, putting the old license back if no connection is made. Closing
' either hides the dialog or ends the process, depending on exitOnClose. Leaving a customer field
' writes that field back and saves it.
Imports System.Windows.Forms.DialogResult

Public Class dlgLicens
    ''' <summary>
    ''' Localized texts looked up by name. The table is filled in the Shown handler, so the click
    ''' handlers and SetLicenseStatusText rely on the dialog having been shown first.
    ''' </summary>
    Dim strings As Dictionary(Of String, String)
    ''' <summary>
    ''' When True, closing the dialog ends the whole process. SetLicenseStatusText sets it per
    ''' status, so the dialog only hides on close when the license is valid or expires soon.
    ''' </summary>
    Dim exitOnClose As Boolean = True
    Dim customerDataValid As Boolean = False

    ''' <summary>
    ''' DECLARE TEXT VARIBLES
    ''' </summary>
    Private Sub dlgLicens_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        strings = cyraDex.Licens.GetStrings

        SetLicenseStatusText()
    End Sub

    Private Sub SetLicenseStatusText()
        ' The status is read first. The Select below sets captions and colors only for its four
        ' listed states, and any other value leaves the previous ones in place.
        Dim licens_status As enumLicensStatus = cyraDex.Licens.CheckThisApplicationsLicense

        ' A default DateTime gives 0 from ToBinary, so that value is shown as "no license saved"
        ' rather than as a date.
        If cyraDex.Info.LicensUtgangsDatum.ToBinary() <> 0 Then
            text_LicenseExpirationDate.Text = cyraDex.Info.LicensUtgangsDatum
        Else
            text_LicenseExpirationDate.Text = strings("noLicenseSaved")
        End If

        text_CustomerNo.Text = cyraDex.Info.KundNr
        text_Company.Text = cyraDex.Info.Foretag
        text_Address.Text = cyraDex.Info.Adress
        text_ZipCode.Text = cyraDex.Info.Postnr
        text_City.Text = cyraDex.Info.Ort

        text_LicenseDownloadStatus.Text = ""

        ' Company is always read-only, while the address, zip code and city fields become editable
        ' only when GetChangeAddress allows it.
        text_Company.ReadOnly = True

        If Not cyraDex.Licens.GetChangeAddress() Then
            text_Address.ReadOnly = True
            text_ZipCode.ReadOnly = True
            text_City.ReadOnly = True
        End If

        Select Case licens_status

            Case enumLicensStatus.eLicenseOk
                Me.Text = strings("license") & strings("licenseOk")
                LicensStatus.Text = ""
                text_LicenseExpirationDate.BackColor = Color.LightGreen
                exitOnClose = False
                btnDownloadLicense.Visible = True
                btnDownloadLicense.Text = strings("update")
                btnClose.Text = strings("close")

            Case enumLicensStatus.eLicenseExpiresSoon
                Me.Text = strings("license") & cyraDex.Licens.GetLicenseSoonExpiredText
                LicensStatus.ForeColor = Color.Orange
                LicensStatus.Text = cyraDex.Licens.GetLicenseSoonExpiredText
                text_LicenseExpirationDate.BackColor = Color.Yellow
                exitOnClose = False
                btnDownloadLicense.Visible = True
                btnDownloadLicense.Text = strings("update")
                btnClose.Text = strings("close")

            ' Expired and missing licenses relabel the button as a check action, and closing then
            ' exits the application.
            Case enumLicensStatus.eLicenseExpired
                Me.Text = strings("license") & strings("licenseExpired")
                LicensStatus.ForeColor = Color.OrangeRed
                LicensStatus.Text = strings("licenseExpired")
                text_LicenseExpirationDate.BackColor = Color.OrangeRed
                exitOnClose = True
                btnDownloadLicense.Visible = True
                btnDownloadLicense.Text = strings("check")
                btnClose.Text = strings("exit")

            Case enumLicensStatus.eLicenseNotForThisApplication
                Me.Text = strings("license") & strings("licenseMissing")
                LicensStatus.ForeColor = Color.DarkRed
                LicensStatus.Text = strings("licenseMissing")
                exitOnClose = True
                btnDownloadLicense.Visible = True
                btnDownloadLicense.Text = strings("check")
                btnClose.Text = strings("exit")

        End Select
    End Sub

    Private Sub btnDownloadLicense_Click(sender As Object, e As EventArgs) Handles btnDownloadLicense.Click
        ' The current license and its expiry are kept before the delete so they can be restored if
        ' the server cannot be reached.
        Dim tmpoldExpTime = cyraDex.Licens.GetThisApplicationsLicenseExpirationAsTimestamp
        Dim tmpLicense4App = cyraDex.Licens.GetThisApplicationsLicense(tmpoldExpTime)

        cyraDex.Licens.DeleteThisApplicationsLicense()
        Select Case cyraDex.Licens.CheckLicensFromServer(True)

            Case enumLicensDownloadStatus.eLicenseDownloadOk
                SetLicenseStatusText()
                text_LicenseDownloadStatus.ForeColor = Color.GreenYellow
                text_LicenseDownloadStatus.Text = strings("licenseFetched")

            ' With incorrect data the old license is not restored and the status fields are not
            ' redrawn; only the message changes.
            Case enumLicensDownloadStatus.eLicenseDownloadIncorrectData
                text_LicenseDownloadStatus.ForeColor = Color.Tomato
                text_LicenseDownloadStatus.Text = strings("licenseFetchError")

            Case enumLicensDownloadStatus.eLicenseDownloadNoConnection
                ' Puts back the license deleted above, then redraws, so the dialog still shows the
                ' previous status.
                cyraDex.Licens.SetThisApplicationsLicense(tmpLicense4App, tmpoldExpTime)
                SetLicenseStatusText()
                text_LicenseDownloadStatus.ForeColor = Color.Firebrick
                text_LicenseDownloadStatus.Text = strings("connectionError")

        End Select

    End Sub

    ''' <summary>
    ''' This handler also runs on FormClosing, so closing the window from its title bar ends the
    ''' process too when exitOnClose is True.
    ''' </summary>
    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btnClose.Click, Me.FormClosing
        If exitOnClose Then
            End
        Else
            Hide()
        End If
    End Sub

    ''' <summary>
    ''' Runs on Validating, when focus leaves the box, not on every keystroke. The new customer
    ''' number is stored and saved, and the download button is shown so a license can be fetched for
    ''' that number.
    ''' </summary>
    Private Sub text_CustomerNo_TextChanged(sender As Object, e As EventArgs) Handles text_CustomerNo.Validating
        cyraDex.Info.KundNr = text_CustomerNo.Text
        btnDownloadLicense.Visible = True
        cyraDex.Licens.SaveCustomerInfo()

    End Sub

    ''' <summary>
    ''' Each address field is written back to cyraDex.Info and saved in the same way when the user
    ''' leaves it.
    ''' </summary>
    Private Sub text_Address_TextChanged(sender As Object, e As EventArgs) Handles text_Address.Validating
        cyraDex.Info.Adress = text_Address.Text
        cyraDex.Licens.SaveCustomerInfo()
    End Sub
    Private Sub text_ZipCode_TextChanged(sender As Object, e As EventArgs) Handles text_ZipCode.Validating
        cyraDex.Info.Postnr = text_ZipCode.Text
        cyraDex.Licens.SaveCustomerInfo()
    End Sub
    Private Sub text_City_TextChanged(sender As Object, e As EventArgs) Handles text_City.Validating
        cyraDex.Info.Ort = text_City.Text
        cyraDex.Licens.SaveCustomerInfo()
    End Sub
End Class
