''' <summary>
''' Holds a flag function and the shared national-annex selection, clsEcNad, that other code
''' queries. The selection lives in shared fields, so every instance and caller sees a single value.
''' The constructor loads it from My.Settings.Nad, desc converts it to and from a short code in
''' NadList for the input-parameter store, and the Select Case functions map it to display texts, a
''' standard prefix and equation switches. The Nad setter records whether a change happened, and
''' Modifierad reports that once and then clears it.
''' </summary>
Module basFrameInputFiles
    ''' <summary>
    ''' Always returns False; it has no other logic.
    ''' </summary>
    Function DEFSKV() As Boolean
        DEFSKV = False
    End Function

End Module

Public Class clsEcNad
    Private Shared eNadDefault As enumEcNad = enumEcNad.eSweden_BFS2024_6
    Private Shared eNad As enumEcNad = eNadDefault

    Private Shared mbModifierad As Boolean = False

    ''' <summary>
    ''' The position of each code is used as the enum value in both directions by desc, so this
    ''' order must match enumEcNad.
    ''' </summary>
    Private Shared NadList As List(Of String) = New String() {"std", "EKS9", "EKS10", "EKS11", "EKS12", "BFS2024_6", "N", "DK"}.ToList

    Public Shared Property Nad() As enumEcNad
        Get
            Return eNad
        End Get
        Set(ByVal Value As enumEcNad)
            ' The flag is computed before the assignment; assigning the current value sets it to
            ' False, which also clears an earlier unreported change.
            mbModifierad = Not Value = eNad
            eNad = Value
        End Set
    End Property
    Public Shared BridgeDesign As Boolean = True
    Public Shared Property NadSweden() As Boolean
        Get
            ' True for any of the five Swedish selections; Norway, Denmark and the standard give
            ' False.
            Return ((eNad = enumEcNad.eSweden_EKS9) Or (eNad = enumEcNad.eSweden_EKS10) Or (eNad = enumEcNad.eSweden_EKS11) Or (eNad = enumEcNad.eSweden_EKS12) Or (eNad = enumEcNad.eSweden_BFS2024_6))
        End Get
        Set(ByVal Value As Boolean)
            ' Any assignment resets the selection to the default whatever the Boolean is; the flag
            ' compares the Boolean's integer form (True is -1, False is 0) with the current enum
            ' value.
            mbModifierad = (CInt(Value) <> eNad)
            eNad = eNadDefault
        End Set
    End Property
    Public Shared Function NadDenmark() As Boolean
        Return (eNad = enumEcNad.eDenmark)
    End Function

    Public Shared Function NadNorway() As Boolean
        Return (eNad = enumEcNad.eNorway)
    End Function
    ''' <summary>
    ''' The exact complement of eq610a_std: False for EKS11, EKS12 and BFS2024_6 and True for every
    ''' other selection.
    ''' </summary>
    Public Shared Function eq610a() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS11, enumEcNad.eSweden_EKS12, enumEcNad.eSweden_BFS2024_6
                Return False
        End Select
        Return True
    End Function
    Public Shared Function eq610a_std() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS11, enumEcNad.eSweden_EKS12, enumEcNad.eSweden_BFS2024_6
                Return True
        End Select
        Return False
    End Function
    ''' <summary>
    ''' False from EKS10 onward, so EKS9 differs from the other Swedish selections here, whereas
    ''' both eq610a functions group it with Norway, Denmark and the standard.
    ''' </summary>
    Public Shared Function eq610b_std() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS10, enumEcNad.eSweden_EKS11, enumEcNad.eSweden_EKS12, enumEcNad.eSweden_BFS2024_6
                Return False
        End Select
        Return True
    End Function
    Public Shared Property desc() As String
        Get
            ' Uses the enum value as the list index, e.g. a stored value of 2 returns "EKS10".
            Return NadList(eNad)
        End Get
        Set(ByVal Value As String)
            Dim v As String = Value
            ' Nothing, or any text starting with "S", selects the default. Otherwise the position of
            ' the matching NadList entry becomes the enum value; unmatched text selects the default.
            If v = Nothing Or Left(v, 1) = "S" Then
                eNad = eNadDefault
            Else
                ' For example, "EKS10" is found at index 2, and that index becomes the stored
                ' value.
                eNad = NadList.FindIndex(Function(x) x = v)
                If eNad = -1 Then eNad = eNadDefault
            End If
        End Set
    End Property
    ''' <summary>
    ''' Values without a case of their own, such as the standard selection, fall through to the
    ''' final return in this function and in NAdesc and NALongdesc.
    ''' </summary>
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
        End Select
        Return "Std eurocode"
    End Function

    'Nationell NAD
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
        End Select
        Return "Std eurocode"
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
        End Select
        Return "Eurocode"
    End Function
    Public Shared Function NAPrefix() As String
        Select Case eNad
            Case enumEcNad.eNorway
                Return "NS"
            Case enumEcNad.eDenmark
                Return "DA"
        End Select
        ' Every selection other than Norway and Denmark, including the standard, gets "SS".
        Return "SS"
    End Function
    Public Sub GetIndataParam()
        ' Instance method that goes through the shared desc setter, so a stored code that is
        ' missing or not in the list falls back to the default.
        desc = cyraDex.InputParam.GetIndataParamText(enumInPar.eSystem_Norm, 0, 0)
    End Sub

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSystem_Norm, desc, 0, 0)
    End Sub

    ''' <summary>
    ''' Read-once flag: it returns True a single time after a change through Nad, and False
    ''' afterwards until the next change.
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
    ''' Each new instance overwrites the shared selection with the saved setting, replacing any
    ''' value chosen since; text not found in NadList gives -1, which falls back to the default.
    ''' </summary>
    Public Sub New()
        eNad = CInt(NadList.FindIndex(Function(x) x = My.Settings.Nad))
        If eNad = -1 Then eNad = eNadDefault 'Here only to be safe
    End Sub
End Class
