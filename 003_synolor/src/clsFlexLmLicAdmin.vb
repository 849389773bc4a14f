' Wraps two argument-less checkout and checkin functions from a native library and keeps the
' latest status text for the msg property. Checkout succeeds only on a zero return.
Imports System.Runtime.InteropServices

Public Class clsFlexLmLicAdmin
    Private Overloads Declare Function CheckOut_caebro Lib "licadmin.dll" () As Integer
    Private Overloads Declare Function CheckIn_caebro Lib "licadmin.dll" () As Integer

    Private szmsg As String
    Public ReadOnly Property msg() As String
        Get
            msg = szmsg
        End Get
    End Property
    Public Function checkoutLicens() As Boolean
        Dim RetVal As Integer
        Try
            RetVal = CheckOut_caebro()
            If RetVal = 0 Then
                szmsg = "license key checkout ok"
                Return True
            End If
            szmsg = "Not able to checkout a license key"
            Return False
        Catch ex As Exception
            MsgBox("Error in routine FlexLmLicAdmin:checkoutLicens", MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The checkin result is discarded, so this method reports success in every case.
    ''' </summary>
    Public Function checkinLicens() As Boolean
        CheckIn_caebro()
        szmsg = "Checkin successful"
        Return True
    End Function


End Class
