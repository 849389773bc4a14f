''' <summary>
''' Displays the license for a customer number and lets the user install the license it fetched. On
''' load, the stored customer number is read from the application settings, GetLicensInfo looks it
''' up, and Skriv fills the controls. Leaving the customer number box repeats the lookup and redraw.
''' The shared fields CustomerNo, LicensInfo, bLicensInfoFound and szLicensStatus carry each
''' lookup's result to Skriv and to the download button.
''' </summary>
Public Class dlgLicenseForm

    Sub New()

        MyBase.New()

        'InitializeComponent() anropas efter init-satser!!
        'att det är efter körs hela init-koden överst i konstruktorn som är det första som körs, !!!!!!!!!!!!!

        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Handed to LicensLista.GetLicensInfo to be filled, and replaced by the list's own entry on
    ''' the fallback path.
    ''' </summary>
    Dim LicensInfo As clsLicensInfo = New clsLicensInfo
    Dim CustomerNo As String = Nothing
    Dim LicensLista As clsLicensLista
    Dim bLicensInfoFound As Boolean = False
    Dim szLicensStatus As String = Nothing

    Dim ProgramList As clsProgramList = New clsProgramList()

    Dim tooltip As System.Windows.Forms.ToolTip = New System.Windows.Forms.ToolTip()

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' This must be created before GetCustomerInfo runs, because GetLicensInfo calls into
        ' LicensLista.
        LicensLista = New clsLicensLista

        text_Company.Enabled = False
        text_Address.Enabled = False
        text_City.Enabled = False
        text_ZipCode.Enabled = False
        btnDownloadLicense.Enabled = False

        tooltip.SetToolTip(lblExpirationDate, "Installerad licens giltig t.o.m.")
        tooltip.SetToolTip(lblStatus, "Om licensen hämtades från www.garralor.example eller från caeApps interna lista")
        tooltip.SetToolTip(text_LicenseExpirationDate, "Den hämtade licensen är giltig t.o.m.")
        tooltip.SetToolTip(btnDownloadLicense, "Uppdatera den installerade licensen med den hämtade licensen")

        GetCustomerInfo()

        Skriv()

    End Sub

    Sub Skriv()
        If bLicensInfoFound = True Then

            ' This runs before LicenseEndDate is read below, so the shown date reflects the
            ' adjustment.
            LicensInfo.AdjustLicenseEndDate()

            text_CustomerNo.Text = CustomerNo
            lblStatus.Text = szLicensStatus
            lblExpirationDate.Text = LicensInfo.GetLicenseExpiration()
            text_LicenseExpirationDate.Text = LicensInfo.LicenseEndDate.ToShortDateString()

            listApplications.Items.Clear()

            ' Each entry from DescList is passed through ProgramList.desc, and that result is what
            ' gets listed.
            For Each Item1 As String In LicensInfo.DescList()
                listApplications.Items.Add(ProgramList.desc(Item1))
            Next

            text_Company.Text = LicensInfo.Company
            text_Address.Text = LicensInfo.Address
            text_City.Text = LicensInfo.City
            text_ZipCode.Text = LicensInfo.Zipcode

            ' The button ends up enabled after any successful lookup, even though GetLicensInfo
            ' disables it.
            btnDownloadLicense.Enabled = True
        Else
            text_CustomerNo.Clear()
            lblStatus.Text = Nothing
            lblExpirationDate.Text = Nothing
            text_LicenseExpirationDate.Clear()
            text_Company.Clear()
            text_Address.Clear()
            text_City.Clear()
            text_ZipCode.Clear()

            btnDownloadLicense.Enabled = False
        End If
    End Sub

    Private Sub btnDownloadLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDownloadLicense.Click

        ' The license is written only when one is loaded, but the form is redrawn either way.
        If bLicensInfoFound = True Then

            LicensLista.SetLicensSetData(CustomerNo, LicensInfo)

            MsgBox("Licensinformationen är uppdaterad", MsgBoxStyle.Information)

        End If
        Skriv()
    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Hiding keeps this instance and its fields alive, so the form can be shown again.
        Hide()
    End Sub

    ''' <summary>
    ''' This handles Leave rather than TextChanged, so the lookup runs once, when focus leaves the
    ''' box.
    ''' </summary>
    Private Sub text_CustomerNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles text_CustomerNo.Leave
        CustomerNo = text_CustomerNo.Text
        GetLicensInfo()
        Skriv()
    End Sub

    Public Sub GetCustomerInfo()
        ' Reads the stored customer number, with a default when the setting is absent.
        CustomerNo = GetSetting("GarraLor", "Info", "Customer", "")
        GetLicensInfo()
    End Sub

    Public Sub GetLicensInfo()
        ' LicensLista.GetLicensInfo is tried first; only if it fails is the in-memory lista
        ' checked.
        If LicensLista.GetLicensInfo(CustomerNo, LicensInfo) Then
            bLicensInfoFound = True
            btnDownloadLicense.Enabled = False
            szLicensStatus = "Server"
        Else
            If (LicensLista.lista.ContainsKey(CustomerNo)) Then
                LicensInfo = LicensLista.lista(CustomerNo)
                bLicensInfoFound = True
                btnDownloadLicense.Enabled = False
                szLicensStatus = "Program"
            Else
                ' LicensInfo keeps its old contents here, but the false flag makes Skriv clear the
                ' display.
                bLicensInfoFound = False
                szLicensStatus = Nothing
            End If
        End If
    End Sub

End Class
