Imports System.Net

''' <summary>
''' The program's licence is checked against values saved with SaveSetting: a check hash over the
''' customer data, plus a licence hash and an expiration under each program name.
''' CheckLicensFromServer refreshes both from the licence server.
''' </summary>
Public Class clsLicens
    ' Struktur:
    ' $root/user/KUNDNUMMER/licens.txt
    ' Filen innehåller fyra rader:
    ' OK\n
    ' TIMESTAMP\n
    ' Sträng 1: Lista på program som licensen gäller, separerade med ";", sluttar med ";"
    ' Sträng 2: Namn
    ' Sträng 3: Adress
    ' Sträng 4: Postnr
    ' Sträng 5: Ort
    ' Sträng 7: email-adress
    ' Sträng 8: 0 om det inte går att ändra adress, 1 annars
    Private strings_sv As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
      {"noLicenseSaved", "Ingen licens sparad"},
      {"licenseOk", "Licensen är giltig"},
      {"licenseSoonExpired", "Licensen går ut "},
      {"licenseExpired", "Licens utgången"},
      {"licenseMissing", "Licens för detta program saknas"},
      {"licenseFetched", "Licens hämtad"},
      {"licenseFetchError", "Licens kunde inte hämtas"},
      {"connectionError", "Kunde inte ansluta till servern"},
      {"license", "Licens: "},
      {"update", "Uppdatera"},
      {"close", "Stäng"},
      {"check", "Kontroll"},
      {"exit", "Avsluta"}
   }

    Private strings_en As Dictionary(Of String, String) = New Dictionary(Of String, String) From {
      {"noLicenseSaved", "No license saved"},
      {"licenseOk", "License valid"},
      {"licenseSoonExpired", "License expires "},
      {"licenseExpired", "License expired"},
      {"licenseMissing", "No license for this program"},
      {"licenseFetched", "License fetched"},
      {"licenseFetchError", "License could not be fetched"},
      {"connectionError", "Could not connect to the server"},
      {"license", "License: "},
      {"update", "Update"},
      {"close", "Close"},
      {"check", "Check"},
      {"exit", "Exit"}
   }

    ' The customer data is the program's own (cyraDex.Info), which dlgLicens shows and edits.
    Private ReadOnly Property Info As clsInformation
        Get
            Return cyraDex.Info
        End Get
    End Property
    Private m_licenseStatus As enumLicensStatus

    Public Sub New()
    End Sub

    ReadOnly Property LicenseStatus
        Get
            Return m_licenseStatus
        End Get
    End Property

    ''' <summary>
    ''' Any language other than Sv gets the English table.
    ''' </summary>
    ReadOnly Property GetStrings As Dictionary(Of String, String)
        Get
            If clsfrm.CurrentLanguage = enumLanguage.Sv Then
                Return strings_sv
            Else
                Return strings_en
            End If
        End Get
    End Property
    ''' <summary>
    ''' LicensUtgangsDatum is filled by CheckThisApplicationsLicense, so this text is only current
    ''' after a check has run.
    ''' </summary>
    ReadOnly Property GetLicenseSoonExpiredText As String
        Get
            If clsfrm.CurrentLanguage = enumLanguage.Sv Then
                Return strings_sv("licenseSoonExpired") & cyraDex.Info.LicensUtgangsDatum
            Else
                Return strings_en("licenseSoonExpired") & cyraDex.Info.LicensUtgangsDatum
            End If
        End Get
    End Property


    ''' <summary>
    ''' Computes the MD5 of the UTF-8 bytes as uppercase hex, padding each byte to two digits: byte
    ''' 10 gives Hex A, padded to 0A. The result is always 32 characters.
    ''' </summary>
    Private Function GetHash(ByVal toHash As String) As String
        Dim UTF8 As System.Text.UTF8Encoding = New System.Text.UTF8Encoding()
        Dim encryptor As System.Security.Cryptography.MD5CryptoServiceProvider = New System.Security.Cryptography.MD5CryptoServiceProvider()
        Dim temp() As Byte = encryptor.ComputeHash(UTF8.GetBytes(toHash))
        Dim out As String = ""
        For Each bit As Byte In temp
            Dim h As String = Hex(bit)
            If h.Length = 1 Then
                h = "0" & h
            End If
            out = out & h
        Next
        GetHash = out
    End Function

    Private Function GetHashedCustomerData() As String
        ' This hash of the customer number alone is what CheckLicensFromServer sends as the user,
        ' in place of the number.
        GetHashedCustomerData = GetHash(Info.KundNr)
    End Function

    Private Function GetHashedCustomerDataWithExpiration(ByVal expiration As String) As String
        ' The licence value is the hash of the customer number followed by the expiration text, so
        ' it matches only for the same customer and the same expiration string.
        GetHashedCustomerDataWithExpiration = GetHash(Info.KundNr & expiration)
    End Function

    Private Function GetCustomerDataCheckString() As String
        ' SaveCustomerInfo and LoadCustomerInfo both use this, so the field order and separators
        ' here define the check. Email is not part of it.
        GetCustomerDataCheckString = GetHash(Info.Adress & "?" & Info.Foretag & "-" & Info.KundNr & ":" & Info.Ort & ";" & Info.Postnr & ";")
    End Function

#Region "Hämta licens & info"
    Public Function CheckLicensFromServer(Optional showDialogs As Boolean = True) As enumLicensDownloadStatus
        Dim kundStr As String = GetHashedCustomerData()
        Dim appName As String = My.Application.Info.AssemblyName
        Dim version As String = Info.Version
        ' A base address stored in the settings overrides the built-in default.
        Dim baseURL As String = GetSetting("GarraLor", "Info", "LicensServer", "http://www.licensserver.example/php/")
        Dim url As String = baseURL + "licens.php" +
      "?fetch=" +
      "&user=" + kundStr +
      "&app=" + appName +
      "&version=" + version
        Dim responseString As String = ""
        Try
            responseString = New WebClient().DownloadString(url)
            ' The expected reply has one field per LF-separated line: 0 status OK, 1 expiration in
            ' seconds since the Unix epoch, 2 program names each ending in ;, 3 company, 4
            ' address, 5 zip code, 6 city, 7 contact, 8 email, 9 change-address flag.
            Dim splitResponse() As String = responseString.Split(New String() {vbLf}, StringSplitOptions.None)
            If splitResponse(0).CompareTo("OK") = 0 Then
                Dim categories() As String = splitResponse(2).Split(New String() {";"}, StringSplitOptions.None)
                Dim sparadeLicenser As String = ""
                ' The trailing ; yields an empty last entry, which is skipped: a;b; saves licences
                ' for a and b and lists them as a, b.
                For Each category As String In categories
                    If category <> Nothing Then
                        sparadeLicenser = sparadeLicenser & category & ", "

                        ' Licence and expiration are stored under each listed program's name, so
                        ' this program counts as licensed only if its assembly name is one of the
                        ' categories.
                        Dim licens As String = GetHashedCustomerDataWithExpiration(splitResponse(1))
                        SaveSetting(category, "Licens", "Licens", licens)
                        SaveSetting(category, "Licens", "Expiration", splitResponse(1))
                    End If
                Next
                If sparadeLicenser.EndsWith(", ") Then sparadeLicenser = sparadeLicenser.Remove(sparadeLicenser.Length - 2)
                ' Text fields pass through Utf82Default, while the zip code and the flag are
                ' stored as received.
                cyraDex.Info.Foretag = Utf82Default(splitResponse(3))
                cyraDex.Info.Adress = Utf82Default(splitResponse(4))
                cyraDex.Info.Postnr = splitResponse(5)
                cyraDex.Info.Ort = Utf82Default(splitResponse(6))
                cyraDex.Info.Email = Utf82Default(splitResponse(8))
                SaveSetting("GarraLor", "Info", "Contact", Utf82Default(splitResponse(7)))
                SaveSetting("GarraLor", "Info", "ChangeAddress", splitResponse(9))
                ' Rewrites the check hash from the updated fields, so LoadCustomerInfo accepts
                ' them afterwards.
                SaveCustomerInfo()
                ' The expiration seconds are added to the Unix epoch and shown as a local date.
                If showDialogs Then MsgBox(
              "Licens ok för " & sparadeLicenser & " till " & New DateTime(1970, 1, 1, 0, 0, 0).AddSeconds(splitResponse(1)).ToLocalTime().ToString("yyyy-MM-dd"),
              MsgBoxStyle.Information,
              "Licens ok")
                CheckLicensFromServer = enumLicensDownloadStatus.eLicenseDownloadOk
            Else
                ' Any first line other than OK is shown as the error text.
                If showDialogs Then MsgBox(splitResponse(0), MsgBoxStyle.Critical, "Ogiltig licens")
                CheckLicensFromServer = enumLicensDownloadStatus.eLicenseDownloadIncorrectData
            End If
        Catch ex As Exception
            ' Any exception ends up here and is reported as no connection, including a reply with
            ' too few lines or a non-numeric expiration.
            Debug.Print(ex.ToString())
            If showDialogs Then MsgBox("Kunde inte ansluta till " & url & " för att hämta aktuella licenser", MsgBoxStyle.Critical, "Licensfel")
            CheckLicensFromServer = enumLicensDownloadStatus.eLicenseDownloadNoConnection
        End Try
    End Function
#End Region

#Region "Hantera licens"
    ' Denna ger licens för expiration
    Public Function GetThisApplicationsLicense(expiration As String) As String
        Dim licens As String
        Dim gratis As String
        ' The stored value is returned only when it equals the hash recomputed for this customer
        ' and expiration; otherwise the result is Nothing.
        licens = GetSetting(My.Application.Info.AssemblyName, "Licens", "Licens", "")
        gratis = GetHashedCustomerDataWithExpiration(expiration)
        If licens.CompareTo(gratis) = 0 Then
            GetThisApplicationsLicense = licens
        Else
            GetThisApplicationsLicense = Nothing
        End If
    End Function

    Public Function GetThisApplicationsLicenseExpirationAsTimestamp() As String
        ' A missing setting and an empty one both give Nothing, since the two compare equal for
        ' Strings.
        Dim expiration As String = GetSetting(My.Application.Info.AssemblyName, "Licens", "Expiration", Nothing)
        If expiration <> Nothing Then
            GetThisApplicationsLicenseExpirationAsTimestamp = expiration
        Else
            GetThisApplicationsLicenseExpirationAsTimestamp = Nothing
        End If
    End Function

    Public Sub SetThisApplicationsLicense(licens As String, expiration As String)
        ' What gets saved is the hash of customer number and expiration, the same form
        ' GetThisApplicationsLicense compares against.
        Dim hashedLicenseString As String = GetHash(Info.KundNr & expiration)
        SaveSetting(My.Application.Info.AssemblyName, "Licens", "Licens", hashedLicenseString)
        If expiration <> "" Then 'Expiration kan vara ej känd här. Förkastas att spara om den är blank.
            SaveSetting(My.Application.Info.AssemblyName, "Licens", "Expiration", expiration)
        End If
    End Sub

    Public Sub DeleteThisApplicationsLicense()
        Try
            ' DeleteSetting raises an error for a missing key, so each key is checked first, and
            ' any other error is swallowed by the Try.
            If GetSetting(My.Application.Info.AssemblyName, "Licens", "Licens", "") <> Nothing Then DeleteSetting(My.Application.Info.AssemblyName, "Licens", "Licens")
            If GetSetting(My.Application.Info.AssemblyName, "Licens", "Expiration", "") <> Nothing Then DeleteSetting(My.Application.Info.AssemblyName, "Licens", "Expiration")
        Catch ex As System.Exception
        End Try
    End Sub

    ' Denna laddar, kontrollerar och sparar nuvarande information kring kund.
    Public Function LoadCustomerInfo() As Boolean
        ' Läs in from registry:
        Info.KundNr = GetSetting("GarraLor", "Info", "Customer", "")
        Info.Foretag = GetSetting("GarraLor", "Info", "Company", "")
        Info.Adress = GetSetting("GarraLor", "Info", "Address", "")
        Info.Postnr = GetSetting("GarraLor", "Info", "Zipcode", "")
        Info.Ort = GetSetting("GarraLor", "Info", "City", "")
        Info.Email = GetSetting("GarraLor", "Info", "Email", "")
        Dim savedHash As String = GetSetting("GarraLor", "Info", "Check", "")
        ' Kontrollera
        Dim correctHash As String = GetCustomerDataCheckString()
        ' The result is True only when the stored check hash matches the one recomputed from the
        ' loaded fields. Changing any hashed field outside SaveCustomerInfo therefore makes it
        ' False.
        If savedHash.CompareTo(correctHash) = 0 Then
            LoadCustomerInfo = True
        Else
            LoadCustomerInfo = False
        End If
    End Function
    'Spara registryinfo till datorn:
    Public Sub SaveCustomerInfo()
        SaveSetting("GarraLor", "Info", "Customer", Info.KundNr)
        SaveSetting("GarraLor", "Info", "Company", Info.Foretag)
        SaveSetting("GarraLor", "Info", "Address", Info.Adress)
        SaveSetting("GarraLor", "Info", "Zipcode", Info.Postnr)
        SaveSetting("GarraLor", "Info", "City", Info.Ort)
        SaveSetting("GarraLor", "Info", "Email", Info.Email)
        ' Beräkna hash och skriv till registry
        SaveSetting("GarraLor", "Info", "Check", GetCustomerDataCheckString())
    End Sub

    Public Function GetChangeAddress() As Boolean
        Dim status As Integer = 0
        Try
            ' The stored text is converted to Integer. A value that cannot be converted gives
            ' False, and only exactly 1 gives True.
            status = GetSetting("GarraLor", "Info", "ChangeAddress", 0)
        Catch ex As System.Exception
            GetChangeAddress = False
            Exit Function
        End Try
        If status = 1 Then
            GetChangeAddress = True
        Else
            GetChangeAddress = False
        End If
    End Function

    ' OBS! Endast denna metode skall implementeras i app-kod för att säkerställa licens!
    Public Function CheckThisApplicationsLicenseWithUpdateLicensFromServer()
        ' Passing True lets a licence close to expiring be refreshed from the server without
        ' dialogs.
        Return CheckThisApplicationsLicense(True)
    End Function

    Public Function CheckThisApplicationsLicense()
        ' Uses the saved settings only and never contacts the server.
        Return CheckThisApplicationsLicense(False)
    End Function

    Private Function CheckThisApplicationsLicense(ByVal bUpdateLicensFromServer As Boolean) As enumLicensStatus
        Dim bHasInfo As Boolean = LoadCustomerInfo()
        Dim expiration As String = GetThisApplicationsLicenseExpirationAsTimestamp()
        ' License is Nothing unless the stored licence hash matches this customer and expiration.
        Dim License As String = GetThisApplicationsLicense(expiration)

        Try

            ' A missing or non-numeric expiration throws here and ends in the Catch as
            ' NotForThisApplication.
            Dim UtgTimestamp As DateTime = New DateTime(1970, 1, 1, 0, 0, 0).AddSeconds(expiration).ToLocalTime()
            ' Formatting to yyyy-MM-dd and converting back drops the time of day, so the licence
            ' counts as expired from local midnight at the start of that day.
            Dim expirationDate As Date = UtgTimestamp.ToString("yyyy-MM-dd")           'Gör om från string till date.

            Dim t As DateTime = DateTime.UtcNow
            Dim nowDate As Date = t.ToLocalTime  'Gör om från datetime till date.
            ' Ok needs at least one month left; within the last month the result is ExpiresSoon.
            ' For example, three weeks left gives ExpiresSoon and six weeks gives Ok.
            Dim limitDate As Date = expirationDate.AddMonths(-1)

            cyraDex.Info.LicensUtgangsDatum = expirationDate

            ' Beräkna nuvarande hash med kunduppgifter och licensens expiration date
            Dim hashedLicenseString As String = GetHashedCustomerDataWithExpiration(expiration)

            ' CompareTo against Nothing never returns 0, so a missing or mismatching stored
            ' licence lands in NotForThisApplication, as does customer data that fails its check.
            If (hashedLicenseString.CompareTo(License) = 0) And bHasInfo Then
                ' Licens finns, kontrollera datum
                If (expirationDate.CompareTo(nowDate) > 0) And (limitDate.CompareTo(nowDate) >= 0) Then

                    m_licenseStatus = enumLicensStatus.eLicenseOk
                    CheckThisApplicationsLicense = enumLicensStatus.eLicenseOk

                ElseIf (expirationDate.CompareTo(nowDate) > 0) And (limitDate.CompareTo(nowDate) < 0) Then
                    m_licenseStatus = enumLicensStatus.eLicenseExpiresSoon
                    'Ladda om licens från server när licensen börjar utgå:

                    If bUpdateLicensFromServer Then
                        ' After a successful silent download the status becomes Ok; with any other
                        ' outcome ExpiresSoon stays.
                        If CheckLicensFromServer(False) = enumLicensDownloadStatus.eLicenseDownloadOk Then
                            m_licenseStatus = enumLicensStatus.eLicenseOk
                        End If
                    End If

                    CheckThisApplicationsLicense = m_licenseStatus

                Else
                    m_licenseStatus = enumLicensStatus.eLicenseExpired
                    CheckThisApplicationsLicense = enumLicensStatus.eLicenseExpired
                End If
            Else
                m_licenseStatus = enumLicensStatus.eLicenseNotForThisApplication
                CheckThisApplicationsLicense = enumLicensStatus.eLicenseNotForThisApplication
            End If
        Catch ex As Exception
            m_licenseStatus = enumLicensStatus.eLicenseNotForThisApplication
            CheckThisApplicationsLicense = enumLicensStatus.eLicenseNotForThisApplication
        End Try


    End Function
#End Region

    Function CheckIfLicensOk() As enumLicensDownloadStatus
        ' Runs the same server refresh as CheckLicensFromServer, without dialogs.
        Return CheckLicensFromServer(False)
    End Function

#Region "Hantera specialfall"
    ReadOnly Property CaeLicens() As Boolean
        Get
            ' Returns True only when the saved customer number equals this one fixed value.
            Dim KundNr As String = GetSetting("GarraLor", "Info", "Customer", "")
            If KundNr = "200305200" Then ' Unika kundnummer
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ReadOnly Property AlletraLicens() As Boolean
        Get
            Dim sKundNr As String

            ' Returns True only when the saved customer number equals this one fixed value.
            sKundNr = GetSetting("GarraLor", "Info", "Customer", "")
            If sKundNr = "201311210" Then ' Unika kundnummer
                Return True
            Else
                Return False
            End If
        End Get
    End Property
#End Region

    Public Function Utf82Default(Str As String) As String

        Dim encUTF8, encDefault As System.Text.Encoding
        encDefault = System.Text.Encoding.Default
        encUTF8 = System.Text.Encoding.UTF8

        Dim bUTF8() As Byte, bDefault() As Byte, sDefault As String

        ' The string's bytes in the default code page are read as UTF-8 and re-encoded to the
        ' default code page. This recovers text whose UTF-8 bytes had been decoded with the
        ' default code page.
        bUTF8 = encDefault.GetBytes(Str)
        bDefault = System.Text.Encoding.Convert(encUTF8, encDefault, bUTF8)
        sDefault = encDefault.GetString(bDefault)


        Return sDefault
    End Function

End Class
