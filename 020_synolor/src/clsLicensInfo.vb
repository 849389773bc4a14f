Imports System.Globalization
Imports System.Text
Imports System.Security.Cryptography

Public Class clsLicensInfo

  Public Company As String
  Public Address As String
  Public Zipcode As String
  Public City As String
  Public ChangeAddress As String
  Public LicenseStartDate As Date
  Public LicenseEndDate As Date
  Public LicenseEndDateSeconds As String
  Public Email As String
  Public Contact As String
  Public Applications As String

  Public Sub New()
  End Sub

  ''' <summary>
  ''' Parses both dates strictly as yyyyMMdd with the invariant culture, so any other layout throws
  ''' a FormatException. It also derives LicenseEndDateSeconds from the parsed end date, so the two
  ''' start out in step.
  ''' </summary>
  Public Sub New(Company As String, Address As String, Zipcode As String, City As String, ChangeAddress As String, LicenseStartDate As String, LicenseEndDate As String, Email As String, Contact As String, Applications As String)
    Me.Company = Company
    Me.Address = Address
    Me.Zipcode = Zipcode
    Me.City = City
    Me.ChangeAddress = ChangeAddress
    Me.LicenseStartDate = Date.ParseExact(LicenseStartDate, "yyyyMMdd", CultureInfo.InvariantCulture)
    Me.LicenseEndDate = Date.ParseExact(LicenseEndDate, "yyyyMMdd", CultureInfo.InvariantCulture)
    LicenseEndDateSeconds = TotalSeconds(Me.LicenseEndDate)
    Me.Email = Email
    Me.Contact = Contact
    Me.Applications = Applications
  End Sub

  ''' <summary>
  ''' Writes each customer field under the "Info" section of the application's stored settings. The
  ''' "Check" value goes last and is a hash over the key fields plus the customer number, so a later
  ''' comparison can detect edited values.
  ''' </summary>
  Public Sub SaveCustomerInfo(KundNr As String)
    Const AppName As String = "GarraLor"
    SaveSetting(AppName, "Info", "Customer", KundNr)
    SaveSetting(AppName, "Info", "Company", Company)
    SaveSetting(AppName, "Info", "Address", Address)
    SaveSetting(AppName, "Info", "Zipcode", Zipcode)
    SaveSetting(AppName, "Info", "City", City)
    SaveSetting(AppName, "Info", "Email", Email)
    SaveSetting(AppName, "Info", "Contact", Contact)
    SaveSetting(AppName, "Info", "ChangeAddress", ChangeAddress)
    SaveSetting(AppName, "Info", "Check", GetCustomerDataCheckString(KundNr))
  End Sub

  Public Function GetCustomerDataCheckString(KundNr As String) As String
    ' The field order and separators must stay exactly as they are, or checks already saved will
    ' no longer match. For example, Address "A", Company "B", KundNr "1", City "C" and Zipcode "2"
    ' hash the text "A?B-1:C;2;".
    Return GetHash(Address & "?" & Company & "-" & KundNr & ":" & City & ";" & Zipcode & ";")
  End Function

  Public Function GetHashedCustomerDataWithExpiration(KundNr As String) As String
    Return GetHash(KundNr & LicenseEndDateSeconds)
  End Function

  ''' <summary>
  ''' Computes the MD5 of the UTF-8 bytes and writes each byte as two uppercase hex digits, which
  ''' gives 32 characters. Hex(10) returns "A", which the padding turns into "0A".
  ''' </summary>
  Public Function GetHash(toHash As String) As String
    Dim encoder As New UTF8Encoding()
    Dim md5Hasher As New MD5CryptoServiceProvider()
    Dim hashedDataBytes As Byte() = md5Hasher.ComputeHash(encoder.GetBytes(toHash))
    Dim hashedString As String = ""
    For Each b As Byte In hashedDataBytes
      Dim h As String = Hex(b)
      If h.Length = 1 Then h = "0" & h
      hashedString &= h
    Next
    Return hashedString
  End Function

  Private Function TotalSeconds(Datum As Date) As String
    Dim epoch As Date = Date.ParseExact("1970-01-01 00:00:00", "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
    ' Returns the seconds since 1970-01-01 as text. For example, 1970-01-02 gives "86400".
    Return (Datum - epoch).TotalSeconds.ToString
  End Function

  Public Sub SetLicenseEndDate()
    Dim epoch As Date = Date.ParseExact("1970-01-01 00:00:00", "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture)
    ' Reverses TotalSeconds by rebuilding LicenseEndDate from the stored seconds. Call it after
    ' AdjustLicenseEndDate, which changes only the seconds.
    LicenseEndDate = epoch.AddSeconds(CDbl(LicenseEndDateSeconds))
  End Sub

  ''' <summary>
  ''' Ends more than 60 whole days in the past are left alone. Any other end under 60 days ahead
  ''' moves to now plus 60 days. For example, an end 10 days ahead gives Days = 10, so the seconds
  ''' are pushed forward. TimeSpan.Days truncates, so -60.5 days counts as -60.
  ''' </summary>
  Public Sub AdjustLicenseEndDate()
    Dim enddate As Date = Now
    Dim test As TimeSpan = LicenseEndDate - enddate
    If test.Days < -60 Then
      ' Nothing to do, let it be
    ElseIf test.Days < 60 Then
      enddate = enddate.AddDays(60)
      LicenseEndDateSeconds = TotalSeconds(enddate)
    End If
  End Sub

  Public Function ApplicationsList() As List(Of String)
    ' Splits on ";" and drops empty entries, so "A;;B;" yields A and B.
    Return Applications.Split(New String() {";"}, StringSplitOptions.RemoveEmptyEntries).ToList()
  End Function

  Public Function DescList() As List(Of String)
    Dim res As New List(Of String)
    For Each s As String In ApplicationsList()
      res.Add(s)
    Next
    Return res
  End Function

  Public Function GetLicenseExpiration() As String
    ' The first application name serves as the settings key. First() throws if the list is empty.
    Dim AppName As String = ApplicationsList().First()
    Dim dateval As String = GetSetting(AppName, "Licens", "Expiration", vbNullString)
    If dateval <> vbNullString Then
      ' The stored value is seconds since 1970. Only the date part is returned, formatted in the
      ' current culture.
      Return CStr(Date.ParseExact("1970-01-01 00:00:00", "yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture).AddSeconds(CDbl(dateval)).Date)
    Else
      Return Nothing
    End If
  End Function


End Class
