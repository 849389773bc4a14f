''' <summary>
''' Holds one Single value with an allowed range and a display format, and converts it to and from
''' text in three scales: plain, times 1000 (the mm members) and times 10^m_Base (the base members).
''' Every setter passes through settal, Settalmm or Settalbase, which check the range in the
''' caller's scale and hand the value to SetfTal. SetfTal stores the value and raises the modified
''' flag. Out-of-range or unparseable input leaves the value unchanged and clears the valid flag.
''' The Validate methods assign text, then read Valid and show ErrorMsg. The shared message and
''' separator strings are filled by SetLanguage from the current culture and clsfrm.CurrentLanguage.
''' </summary>
Public Class clsFlyttal
    Private m_fTal As Single
    Private m_fMinTal As Single
    Private m_fMaxTal As Single
    Private m_szFormat As String = "####.00"
    Private m_bValid As Boolean
    Private m_Modifierad As Boolean
    Private m_Base As Integer
    Private m_roundbase As Integer
    Private m_Precision As Integer
    Private m_Enhet As String
    ''' <summary>
    ''' These Shared strings are common to every instance, so one call to SetLanguage changes all of
    ''' them.
    ''' </summary>
    Private Shared szInputError As String
    Private Shared szNumberGT As String
    Private Shared szNumberAND As String
    ''' <summary>
    ''' Lets only the first constructed instance call SetLanguage. Later changes of culture or
    ''' language take effect only through an explicit SetLanguage call.
    ''' </summary>
    Private Shared bBeg As Boolean = True
    Private Shared szReplace As String = "."
    Private Shared szReplaceWith As String = ","

    Public Sub New()
        m_fTal = 0.0
        m_fMinTal = -999.99
        m_fMaxTal = 999.99
        m_bValid = True
        m_Modifierad = False
        m_Base = 0
        m_roundbase = 0
        m_Precision = 0
        If bBeg = True Then
            bBeg = False
            Call SetLanguage()
        End If
    End Sub
    Public Sub New(ByVal minTal As Single, ByVal maxTal As Single, ByVal FormatTal As String)
        ' Chaining to the parameterless constructor first applies the defaults and the one-time
        ' language setup; the arguments then override the defaults.
        Me.New()
        m_fMinTal = minTal
        m_fMaxTal = maxTal
        m_szFormat = FormatTal
    End Sub
    Public Sub New(ByVal minTal As Single, ByVal maxTal As Single, ByVal FormatTal As String, ByVal iDefault As Single)
        Me.New()
        m_fMinTal = minTal
        m_fMaxTal = maxTal
        m_szFormat = FormatTal
        m_fTal = iDefault
    End Sub
    Public Sub SetLanguage()
        ' Swaps whichever separator the culture does not use for the one it does, so users may
        ' type either. For example, under a culture using ",", the input "2.5" becomes "2,5"
        ' before parsing.
        If (Globalization.NumberFormatInfo.CurrentInfo.NumberDecimalSeparator = ".") Then
            szReplace = ","
            szReplaceWith = "."
        Else
            szReplace = "."
            szReplaceWith = ","
        End If

        If clsfrm.CurrentLanguage = enumLanguage.En Then
            szInputError = "Wrong input"
            szNumberGT = "Number >"
            szNumberAND = " and < "
        Else
            szInputError = "Indata fel"
            szNumberGT = "Talet >"
            szNumberAND = " och < "
        End If
    End Sub
    ''' <summary>
    ''' Power of ten used by numbase, txt, txtbase and ErrorMsgbase to scale the stored value.
    ''' </summary>
    Public WriteOnly Property base() As Integer
        Set(value As Integer)
            m_Base = value
        End Set
    End Property
    ''' <summary>
    ''' Number of decimals kept by roundnum, and the change threshold used by SetfTal.
    ''' </summary>
    Public WriteOnly Property roundbase() As Integer
        Set(value As Integer)
            m_roundbase = value
        End Set
    End Property
    ''' <summary>
    ''' Significant digits shown by txt when a base is set.
    ''' </summary>
    Public WriteOnly Property Precision() As Integer
        Set(value As Integer)
            m_Precision = value
        End Set
    End Property
    Public WriteOnly Property Enhet() As String
        Set(value As String)
            m_Enhet = value
        End Set
    End Property
    Public Property num() As Single
        Get
            num = m_fTal
        End Get
        Set(Tal As Single)
            settal(Tal)
        End Set
    End Property
    Public Property numbase() As Single
        Get
            ' For example, a stored 0.25 with m_Base 3 reads as 250.
            numbase = m_fTal * 10 ^ m_Base
        End Get
        Set(Tal As Single)
            Settalbase(Tal)
        End Set
    End Property
    Public ReadOnly Property nummm() As Double
        Get
            nummm = m_fTal * 1000
        End Get
    End Property
    Public Property txt() As String
        Get
            Dim iAntal As Integer
            Dim szTest As String = Nothing
            ' A zero value skips the logarithm below, since Log(0) is not finite.
            If m_Base = 0 Or m_fTal = 0 Then
                txt = m_fTal.ToString(m_szFormat)
            Else
                Dim _Tal As Single
                If m_Precision = 0 Then
                    txt = (m_fTal * 10 ^ m_Base).ToString(m_szFormat)
                Else
                    _Tal = m_fTal * 10 ^ m_Base
                    ' Counts the digits before the decimal point: log10 of |x| plus one, rounded
                    ' to Integer. Worked example: _Tal 250 gives 3.398, which rounds to 3. With
                    ' Precision 4, iAntal becomes 3, the format becomes "##0.0" and the text is
                    ' "250.0". Worked example: _Tal 0.05 gives -0.3, which rounds to 0. The format
                    ' becomes "##0.0000" and the text is "0.0500".
                    iAntal = Math.Log(Math.Abs(_Tal)) / Math.Log(10) + 1
                    iAntal = m_Precision + 2 - iAntal
                    If iAntal < 1 Then iAntal = 1
                    szTest = "##" & Left("0.00000000000000", iAntal)
                    txt = _Tal.ToString(szTest)
                End If
            End If
        End Get
        Set(value As String)
            ' Blank input becomes zero. Any other non-numeric text marks the value invalid and
            ' keeps the old number.
            Dim fTal As Double
            Dim temp As String = Nothing
            Try
                temp = Replace(value, szReplace, szReplaceWith) '   Change "." in Localized decimal separator
                If IsNumeric(temp) Then
                    fTal = CSng(temp)
                    Call settal(fTal)
                ElseIf Len(RTrim(value)) = 0 Then
                    fTal = 0
                    Call settal(fTal)
                Else
                    m_bValid = False
                End If
            Catch ex As Exception
                Dim Msg As String
                Msg = ex.Source & vbCrLf & ex.Message
                MsgBox(Msg, MsgBoxStyle.Critical)
            End Try
        End Set
    End Property
    Public Property txtmm() As String
        Get
            Return (m_fTal * 1000).ToString(m_szFormat)
        End Get
        Set(value As String)
            Dim fTal As Double
            Dim temp As String = Nothing
            Try
                temp = Replace(value, szReplace, szReplaceWith) '   Change "." in Localized decimal separator
                If IsNumeric(temp) Then
                    fTal = CSng(temp)
                    Call Settalmm(fTal)
                ElseIf value = Nothing Then
                    fTal = 0
                    Call Settalmm(fTal)
                Else
                    m_bValid = False
                End If
            Catch ex As Exception
                Dim Msg As String
                ' The message is shown only when clsfrm.bWindowsform is set; otherwise the error
                ' is silent.
                If clsfrm.bWindowsform Then
                    Msg = ex.Source & vbCrLf & ex.Message
                    MsgBox(Msg, MsgBoxStyle.Critical)
                End If
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Exposed as Double but stored as Single, so assigned bounds lose precision.
    ''' </summary>
    Public Property MinTal() As Double
        Get
            MinTal = m_fMinTal
        End Get
        Set(value As Double)
            m_fMinTal = value
        End Set
    End Property
    Public Property MaxTal() As Double
        Get
            MaxTal = m_fMaxTal
        End Get
        Set(value As Double)
            m_fMaxTal = value
        End Set
    End Property
    Public Property FormatTal() As String
        Get
            FormatTal = m_szFormat
        End Get
        Set(value As String)
            m_szFormat = value
        End Set
    End Property
    Public WriteOnly Property FormatHelTal() As Single
        Set(value As Single)
            ' The format is that many '#' characters; for example, 3 gives "###".
            m_szFormat = Left("##########", value)
        End Set
    End Property

    ''' <summary>
    ''' Resets the value to 0, uses a format of AntalSiffror '#' characters and sets a range that is
    ''' symmetric about zero. Any count above 3 gets the 0.9999 bound.
    ''' </summary>
    Public Sub HelTal(ByVal AntalSiffror As Single)
        m_szFormat = Left("##########", AntalSiffror)
        m_fTal = 0
        Select Case AntalSiffror
            Case 1
                m_fMaxTal = 0.9
            Case 2
                m_fMaxTal = 0.99
            Case 3
                m_fMaxTal = 0.999
            Case Else
                m_fMaxTal = 0.9999
        End Select
        m_fMinTal = -m_fMaxTal
        m_bValid = True
    End Sub
    ''' <summary>
    ''' AntalSiffror counts the decimal point as well. Worked example: 6 digits with 2 decimals
    ''' gives 3 integer places, the format "###.00" and the range -999 to 999.
    ''' </summary>
    Public Sub Flyttal(ByVal AntalSiffror As Integer, ByVal AntalDec As Integer)
        m_szFormat = Left("##########", AntalSiffror - AntalDec - 1) & "." & Left("000", AntalDec)
        m_fTal = 0
        m_fMaxTal = Left("999999999", AntalSiffror - AntalDec - 1)
        m_fMinTal = -m_fMaxTal
        m_bValid = True
    End Sub
    Public WriteOnly Property txtbase() As String
        Set(value As String)
            Dim fTal As Double
            Dim temp As String = Nothing
            Try
                temp = Replace(value, szReplace, szReplaceWith) '   Change "." in Localized decimal separator
                If IsNumeric(temp) Then
                    fTal = CSng(temp)
                    Call Settalbase(fTal)
                ElseIf value = Nothing Then
                    fTal = 0
                    Call Settalbase(fTal)
                Else
                    m_bValid = False
                End If
            Catch ex As Exception
                Dim Msg As String
                If clsfrm.bWindowsform Then
                    Msg = ex.Source & vbCrLf & ex.Message
                    MsgBox(Msg, MsgBoxStyle.Critical)
                End If
            End Try
        End Set
    End Property
    ''' <summary>
    ''' Int truncates downward, so adding 0.5 rounds halves up. Worked example: with roundbase 2,
    ''' 1.234 becomes 123.4 + 0.5 = 123.9, then Int gives 123, stored as 1.23.
    ''' </summary>
    Public WriteOnly Property roundnum() As Double
        Set(value As Double)
            value = Int((value * 10 ^ m_roundbase) + 0.5) * 10 ^ -m_roundbase
            settal(value)
        End Set
    End Property
    ''' <summary>
    ''' Both bounds are inclusive.
    ''' </summary>
    Private Sub settal(ByVal tal As Double)
        If tal >= m_fMinTal And tal <= m_fMaxTal Then
            SetfTal(tal)
            m_bValid = True
        Else
            m_bValid = False
        End If
    End Sub
    Private Sub Settalmm(ByVal tal As Double)
        ' Scales the bounds rather than the input, so the check happens in millimetres. For
        ' example, a maximum of 0.5 accepts up to 500.
        If tal >= m_fMinTal * 1000 And tal <= m_fMaxTal * 1000 Then
            SetfTal(tal / 1000)
            m_bValid = True
        Else
            m_bValid = False
        End If
    End Sub
    Private Sub Settalbase(ByVal tal As Double)
        If tal >= m_fMinTal * 10 ^ m_Base And tal <= m_fMaxTal * 10 ^ m_Base Then
            SetfTal(tal / (10 ^ m_Base))
            m_bValid = True
        Else
            m_bValid = False
        End If
    End Sub
    ''' <summary>
    ''' A nonzero m_roundbase counts as True. With roundbase 2, changes below 0.001 are ignored
    ''' entirely, so neither the value nor the modified flag changes. Without roundbase, any
    ''' difference counts as a change.
    ''' </summary>
    Private Sub SetfTal(ByVal tal As Double)
        If m_roundbase Then
            If Math.Abs(tal - m_fTal) > 10 ^ -(m_roundbase + 1) Then
                m_fTal = tal
                m_Modifierad = True
            End If
        Else
            If tal <> m_fTal Then
                m_fTal = tal
                m_Modifierad = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads and clears the flag, so a second call returns False until the value changes again.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Modifierad = m_Modifierad
        m_Modifierad = False
    End Function
    Public Function Valid() As Boolean
        Valid = m_bValid
    End Function
    Public Function ErrorMsg() As String
        ' Worked example: with the defaults and English text, this gives "Number >-999.99 and <
        ' 999.99".
        ErrorMsg = szNumberGT & (m_fMinTal).ToString(m_szFormat) & szNumberAND & (m_fMaxTal).ToString(m_szFormat)
    End Function
    Public Function ErrorMsgmm() As String
        ErrorMsgmm = szNumberGT & (m_fMinTal * 1000).ToString(m_szFormat) & szNumberAND & (m_fMaxTal * 1000).ToString(m_szFormat)
    End Function
    Public Function ErrorMsgbase() As String
        ErrorMsgbase = szNumberGT & (m_fMinTal * 10 ^ m_Base).ToString(m_szFormat) & szNumberAND & (m_fMaxTal * 10 ^ m_Base).ToString(m_szFormat)
    End Function
    ''' <summary>
    ''' On success, returns the stored value reformatted through txt; for example, "2.5" becomes
    ''' "2.50" under the default format. On failure, returns the input unchanged and sets Cancel.
    ''' </summary>
    Public Function Validate(ByVal text As String, ByRef Cancel As Boolean) As String
        txt = text
        If Valid() Then
            Cancel = False
            Return txt
        Else
            Validate = text
            Cancel = True
            If clsfrm.bWindowsform Then
                MsgBox(ErrorMsg(), MsgBoxStyle.OkOnly, szInputError)
            End If
        End If
    End Function
    Public Function Validate(ByVal text As String) As String
        ' A literal passed ByRef is copied to a temporary, so the Cancel result is lost here.
        Return Validate(text, False)
    End Function
    Public Function Validatemm(ByVal text As String, ByRef Cancel As Boolean) As String
        txtmm = text
        If Valid() Then
            Cancel = False
            Return txtmm
        Else
            Validatemm = text
            Cancel = True
            If clsfrm.bWindowsform Then
                MsgBox(ErrorMsgmm(), MsgBoxStyle.OkOnly, szInputError)
            End If
        End If
    End Function
    Public Function Validatebase(ByVal text As String, ByRef Cancel As Boolean) As String
        txtbase = text
        If Valid() Then
            Cancel = False
            ' txtbase cannot be read, so txt produces the result; txt applies the same m_Base
            ' scaling whenever a base and Precision are set.
            Return txt
        Else
            Validatebase = text
            Cancel = True
            If clsfrm.bWindowsform Then
                MsgBox(ErrorMsgbase(), MsgBoxStyle.OkOnly, szInputError)
            End If
        End If
    End Function
End Class
