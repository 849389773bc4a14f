' Keeps one shared national-annex choice, eNad, for the whole process. Nad, NadSweden and desc
' read and write it, and the other functions map it to display strings, a standard prefix and
' equation flags. desc converts between eNad and the short codes in NadList by position, so a
' code's index is used directly as its enum value. Changes made through Nad or NadSweden set a
' shared flag, which Modifierad reports once and then clears. The constructor loads the choice
' from My.Settings.Nad, and GetIndataParam/SetIndataParam move it through the basCyraDex
' input-parameter store as desc text.
Option Strict Off
Option Explicit On

Public Class clsEcNad

    ''' <summary>
    ''' Fallback used when NadSweden is assigned or when a code read by desc or the constructor is
    ''' not found.
    ''' </summary>
    Private Shared eNadDefault As enumEcNad = enumEcNad.eSweden_BFS2024_6
    Private Shared eNad As enumEcNad = eNadDefault
    Public Shared BridgeDesign As Boolean = True

    Public Shared Property Nad() As enumEcNad
        Get
            Nad = eNad
        End Get

        Set(value As enumEcNad)
            ' OR-ing keeps an earlier unread change flagged; assigning the current value neither
            ' raises nor clears the flag.
            mbModifierad = mbModifierad Or Not (value = eNad)
            eNad = value
        End Set
    End Property

    Public Shared Property NadSweden() As Boolean
        Get

            ' True for any of the five Swedish versions and False for standard, Norway and
            ' Denmark.
            Return eNad = enumEcNad.eSweden_EKS9 Or eNad = enumEcNad.eSweden_EKS10 Or eNad = enumEcNad.eSweden_EKS11 Or eNad = enumEcNad.eSweden_EKS12 Or eNad = enumEcNad.eSweden_BFS2024_6
        End Get
        Set(value As Boolean)
            ' The assigned value is ignored: assigning either True or False resets the annex to
            ' the default Swedish version and flags a change only if the annex was different.
            mbModifierad = mbModifierad Or Not (eNad = eNadDefault)
            eNad = eNadDefault
        End Set
    End Property

    Public Shared Function NadDenmark() As Boolean
        Return eNad = enumEcNad.eDenmark
    End Function

    Public Shared Function NadNorway() As Boolean
        Return eNad = enumEcNad.eNorway
    End Function

    ''' <summary>
    ''' eq610a is the exact negation of eq610a_std, so exactly one of the two is True for any annex.
    ''' </summary>
    Public Shared Function eq610a() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS11, enumEcNad.eSweden_EKS12, enumEcNad.eSweden_BFS2024_6
                Return False
            Case Else
                Return True
        End Select
    End Function
    Public Shared Function eq610a_std() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS11, enumEcNad.eSweden_EKS12, enumEcNad.eSweden_BFS2024_6
                Return True
            Case Else
                Return False
        End Select
    End Function
    ''' <summary>
    ''' Unlike eq610a, this one is also False for EKS10.
    ''' </summary>
    Public Shared Function eq610b_std() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS10, enumEcNad.eSweden_EKS11, enumEcNad.eSweden_BFS2024_6, enumEcNad.eSweden_EKS12
                Return False
            Case Else
                Return True
        End Select
    End Function
    ''' <summary>
    ''' desc treats a code's position as its enumEcNad value; e.g. "EKS10" is at index 2, so setting
    ''' desc to "EKS10" makes eNad 2.
    ''' </summary>
    Private Shared NadList As New List(Of String) From {"std", "EKS9", "EKS10", "EKS11", "EKS12", "BFS2024_6", "N", "DK"}
    Public Shared Property desc As String
        Get
            ' Indexes the list by the enum value, so each enum value needs a matching entry at
            ' that position.
            desc = NadList(eNad)
        End Get
        Set(value As String)
            Dim szNad As String = value
            ' Nothing, or any text starting with "S", selects the default; unlike Nad, this setter
            ' never raises the modified flag.
            If szNad = Nothing Or Left(szNad, 1) = "S" Then
                eNad = eNadDefault
            Else
                ' FindIndex needs an exact match and returns -1 when none is found, so an unknown
                ' code such as "EKS8" falls back to the default.
                eNad = NadList.FindIndex(Function(ByVal x As String) x = szNad)
                If (eNad = -1) Then eNad = eNadDefault
            End If
        End Set
    End Property

    Public Shared Function Description() As String
        Select Case eNad
            Case enumEcNad.eSweden_EKS9
                Return "EKS 9"
            Case enumEcNad.eSweden_EKS10
                Return "EKS 10"
            Case enumEcNad.eSweden_EKS11
                Return "EKS 11"
            Case enumEcNad.eSweden_EKS12
                Return "EKS 12"
            Case enumEcNad.eSweden_BFS2024_6
                Return "BFS 2024:6"
            Case enumEcNad.eNorway
                Return "Norsk NAD"
            Case enumEcNad.eDenmark
                Return "Dansk NAD"
            Case Else
                Return "Std eurocode"
        End Select
    End Function

#Region "Nad text"
    Public Shared Function NAdesc() As String
        Select Case eNad
            Case enumEcNad.eSweden_EKS9
                Return "BFS 2013:10 - EKS 9"
            Case enumEcNad.eSweden_EKS10
                Return "BFS 2015:6 - EKS 10"
            Case enumEcNad.eSweden_EKS11
                Return "BFS 2019:1 - EKS 11"
            Case enumEcNad.eSweden_EKS12
                Return "BFS 2022:4 - EKS 12"
            Case enumEcNad.eSweden_BFS2024_6
                Return "BFS 2024:6"
            Case enumEcNad.eNorway
                Return "Norsk nasjonale tillegg"
            Case enumEcNad.eDenmark
                Return "Danske nationale annekser"
            Case Else
                Return "Std eurocode"
        End Select
    End Function

    Public Shared Function NALongdesc() As String
        Select Case eNad
            Case enumEcNad.eSweden_EKS9
                Return "Boverkets konstruktionsregler, EKS 9"
            Case enumEcNad.eSweden_EKS10
                Return "Boverkets konstruktionsregler, EKS 10"
            Case enumEcNad.eSweden_EKS11
                Return "Boverkets konstruktionsregler, EKS 11"
            Case enumEcNad.eSweden_EKS12
                Return "Boverkets konstruktionsregler, EKS 12"
            Case enumEcNad.eSweden_BFS2024_6
                Return "BFS 2024:6"
            Case enumEcNad.eNorway
                Return "Eurokodene + NA"
            Case enumEcNad.eDenmark
                Return "Eurocodes + NA"
            Case Else
                Return "Eurocode"
        End Select
    End Function
    ''' <summary>
    ''' Norway and Denmark get their own prefix; every other annex, including standard Eurocode,
    ''' gets "SS".
    ''' </summary>
    Public Shared Function NAPrefix() As String
        Select Case eNad
            Case enumEcNad.eNorway
                Return "NS"
            Case enumEcNad.eDenmark
                Return "DA"
            Case Else
                Return "SS"
        End Select
    End Function

    ''' <summary>
    ''' An instance method that still changes the shared choice, because it parses the stored
    ''' eSystem_Norm text through the desc setter.
    ''' </summary>
    Public Sub GetIndataParam()
        desc = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eSystem_Norm, 0, 0)
    End Sub
    ''' <summary>
    ''' Stores the short code from NadList, such as "N" for Norway, not the longer Description text.
    ''' </summary>
    Public Sub SetIndataParam()
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eSystem_Norm, desc, 0, 0)
    End Sub

    Private Shared mbModifierad As Boolean = False
    ''' <summary>
    ''' Read-and-clear: the first call after a change returns True, and later calls return False
    ''' until the next change.
    ''' </summary>
    Public Shared Function Modifierad() As Boolean
        If mbModifierad Then
            mbModifierad = False
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Each new instance reloads the setting and overwrites the shared choice for all callers,
    ''' without raising the modified flag.
    ''' </summary>
    Public Sub New()
        eNad = NadList.FindIndex(Function(ByVal x As String) x = My.Settings.Nad)
        If (eNad = -1) Then eNad = eNadDefault
    End Sub

#End Region

End Class
