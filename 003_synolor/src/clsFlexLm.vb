' Checks a network license out and back in through two functions imported from a native library,
' and keeps a readable status in szmsg, which the msg property returns. checkoutLicens reads the
' license location from a per-user registry value and passes it to Checkout with a fixed feature
' name and version. It then turns the integer result into a message; only zero counts as success.
' checkinLicens returns the license. Callers read msg after either call to learn what happened.
Imports System.Runtime.InteropServices

Public Class clsFlexLm
    Private Overloads Declare Function Checkout Lib "FlexNet_API.dll" _
           (ByVal iPolicy As Integer, ByVal FeatureName As String, _
            ByVal FeatureVersion As String, _
            ByVal iLicenses As Integer, _
            ByVal LicenseFile As String) As Integer
    Private Overloads Declare Sub Checkin Lib "FlexNet_API.dll" ()
    Private szmsg As String
    Public ReadOnly Property msg() As String
        Get
            msg = szmsg
        End Get
    End Property
    Public Function checkoutLicens() As Boolean
        Dim vbProd As String
        Dim vbversion As String
        Dim vbLicenceFile As String
        Dim vbRet As Integer
        Try
            vbProd = "brodesign"
            vbversion = "4.0"
            vbLicenceFile = "@eurocode11"
            ' Registry.GetValue gives the default (Nothing) both when the key is absent and when
            ' the value is absent, so either case stops here before any native call is made.
            Dim strvalue As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\FLEXlm License Manager", "BRIG_LM_LICENSE_FILE", Nothing)
            If strvalue Is Nothing Then
                szmsg = "Key  HKEY_CURRENT_USER\Software\FLEXlm License Manager\BRIG_LM_LICENSE_FILE not defined"
                Return False
            End If
            vbLicenceFile = CStr(strvalue)

            ' Passes 1 as the policy argument and asks for a single license.
            vbRet = Checkout(1, vbProd, vbversion, 1, vbLicenceFile)
            Select Case vbRet
                Case 0 ' Checkout successful
                    szmsg = "Checkout successful"
                    Return True
                Case -1 'Cannot find license file
                    szmsg = "Cannot find license file"
                    Return False
                Case -2 ' Invalid license file syntax
                    szmsg = "Invalid license file syntax"
                    Return False
                Case -3  ' No server for this feature
                    szmsg = "No server for this feature"
                    Return False
                Case -4  ' Licensed number of users already reached
                    szmsg = "Licensed number of users already reached"
                    Return False
                Case -5  ' No such feature exists.
                    szmsg = "No such feature exists"
                    Return False
                Case -10  ' Feature has expired
                    szmsg = "Feature has expired"
                    Return False
                ' Any code not listed above, including positive values, is reported as a generic
                ' failure.
                Case Else
                    szmsg = "Checkout failure"
                    Return False
            End Select
        Catch ex As Exception
            MsgBox("Error in routine FlexLm:checkoutLicens", MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    Public Function checkinLicens() As Boolean
        ' The native routine has no result, so this method reports success whatever happens.
        Checkin()
        szmsg = "Checkint successful"
        Return True
    End Function


End Class
