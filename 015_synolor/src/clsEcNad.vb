' Keeps, in shared fields, which national annex to the Eurocode the program applies, and converts
' that choice between the enumEcNad value, the short codes in NadList and several display texts.
' The choice is stored in the input parameters as its code through desc, and each new instance
' resets it from the saved Nad setting. Nad and NadSweden record whether an assignment changed the
' choice, which Modifierad reports once and clears. The eq610 functions answer yes or no depending
' on which Swedish annex version is selected.
Imports synolor.basCyraDex
Public Class clsEcNad
    ' diverse länder har olika nationella metoder att använda eurokoden
    Private Shared eNadDefault As enumEcNad = enumEcNad.eSweden_BFS2024_6
    Private Shared eNad As enumEcNad = eNadDefault
    Public Shared BridgeDesign As Boolean = True

    Private Shared mbModifierad As Boolean = False
    ''' <summary>
    ''' Indexed with eNad, and found positions are stored back into eNad, so each code's position is
    ''' taken as its enum value; "std" is looked up by name for the non-Swedish choice.
    ''' </summary>
    Private Shared NadList As List(Of String) = New String() {"std", "EKS9", "EKS10", "EKS11", "EKS12", "BFS2024_6", "N", "DK"}.ToList()

    Public Shared Property Nad() As enumEcNad
        Get
            Return eNad
        End Get
        Set(ByVal Value As enumEcNad)
            ' Reflects only the latest assignment, so changing the value and then assigning the
            ' same value again clears it before Modifierad sees it.
            mbModifierad = (Value <> eNad)
            eNad = Value
        End Set
    End Property

    Public Shared Property NadSweden() As Boolean
        Get
            Return (eNad = enumEcNad.eSweden_EKS9 Or eNad = enumEcNad.eSweden_EKS10 Or eNad = enumEcNad.eSweden_EKS11 Or eNad = enumEcNad.eSweden_EKS12 Or eNad = enumEcNad.eSweden_BFS2024_6)
        End Get
        Set(ByVal Value As Boolean)
            ' False picks the enum value at the position of "std", 0 in the list; True restores
            ' the default.
            Dim nyNad As enumEcNad = If(Value, eNadDefault, CType(NadList.IndexOf("std"), enumEcNad))
            mbModifierad = (nyNad <> eNad)
            eNad = nyNad
        End Set
    End Property
    Public Shared Function NadDenmark() As Boolean
        Return eNad = enumEcNad.eDenmark
    End Function

    Public Shared Function NadNorway() As Boolean
        Return (eNad = enumEcNad.eNorway)
    End Function

    ''' <summary>
    ''' False only for EKS 11, EKS 12 and BFS 2024:6.
    ''' </summary>
    Public Shared Function eq610a() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS11, enumEcNad.eSweden_EKS12, enumEcNad.eSweden_BFS2024_6
            Case Else
                Return True
        End Select
        Return False
    End Function
    ''' <summary>
    ''' Exactly the opposite of eq610a.
    ''' </summary>
    Public Shared Function eq610a_std() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS11, enumEcNad.eSweden_EKS12, enumEcNad.eSweden_BFS2024_6
            Case Else
                Return False
        End Select
        Return True
    End Function
    ''' <summary>
    ''' False for EKS 10, EKS 11, EKS 12 and BFS 2024:6, true for all others.
    ''' </summary>
    Public Shared Function eq610b_std() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS10, enumEcNad.eSweden_EKS11, enumEcNad.eSweden_EKS12, enumEcNad.eSweden_BFS2024_6
            Case Else
                Return True
        End Select
        Return False
    End Function

    Public Shared Property desc() As String
        ' spara indata snarare settings
        Get
            Return NadList(eNad)
        End Get
        Set(ByVal Value As String)
            ' Empty text or text starting with "S" selects the default; other text must match a
            ' code in NadList exactly, and an unmatched code also gives the default. Unlike Nad,
            ' this setter leaves mbModifierad alone.
            If Value = vbNullString Or Left(Value, 1) = "S" Then
                eNad = eNadDefault
            Else
                eNad = NadList.FindIndex(Function(x) x = Value)
                If eNad = -1 Then eNad = eNadDefault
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
    ''' Standard Eurocode and all Swedish choices share SS.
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
    ''' Going through desc applies its fallback rules to the stored text without marking the choice
    ''' modified.
    ''' </summary>
    Public Sub GetIndataParam()
        ' spara indata snarare settings
        desc = cyraDex.InputParam.GetIndataParamText(enumInPar.eSystem_Norm, 0, 0)
    End Sub

    Public Sub SetIndataParam()
        ' spara indata snarare settings
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSystem_Norm, desc, 0, 0)
    End Sub

    ''' <summary>
    ''' Reading resets the flag, so a second call returns False until Nad or NadSweden changes the
    ''' choice again.
    ''' </summary>
    Public Shared Function Modifierad() As Boolean
        Modifierad = mbModifierad
        mbModifierad = False
    End Function

    ''' <summary>
    ''' The selection is shared, so each new instance overwrites any earlier choice with the saved
    ''' Nad code, or the default when that code is not in NadList, without touching the modified
    ''' flag.
    ''' </summary>
    Sub New()
        eNad = NadList.FindIndex(Function(x) x = My.Settings.Nad)
        If eNad = -1 Then eNad = eNadDefault
    End Sub

End Class
