''' <summary>
''' Holds the selected national annex as one shared value for the whole program, maps it to list
''' keys and display texts, and answers which formula variant applies. Changes made through Nad or
''' NadSweden set a sticky modified flag, which Modifierad reports once and then clears. The desc
''' setter and the constructor change the value without setting that flag. Creating an instance
''' reloads the shared value from the saved Nad setting, so each New overwrites any earlier choice.
''' </summary>
Public Class clsEcNad
    Shared eNadDefault As enumEcNad = enumEcNad.eSweden_BFS2024_6
    Shared eNad As enumEcNad = eNadDefault
    Public Shared BridgeDesign As Boolean = True
    Shared mbModifierad As Boolean = False

    ''' <summary>
    ''' Keys are in enum order; desc and the constructor convert between list position and enum, so
    ''' this list must stay aligned with enumEcNad.
    ''' </summary>
    Shared NadList As List(Of String) = New String() {"std", "EKS9", "EKS10", "EKS11", "EKS12", "BFS2024_6", "N", "DK"}.ToList()

    Shared Property Nad() As synolor.enumEcNad
        Get
            Return eNad
        End Get
        Set(ByVal Value As synolor.enumEcNad)
            ' The flag only ever turns on here; assigning the old value back leaves it set.
            mbModifierad = mbModifierad Or (Value <> eNad)
            eNad = Value
        End Set
    End Property

    Shared Property NadSweden As Boolean
        Get

            Return eNad = enumEcNad.eSweden_EKS9 Or eNad = enumEcNad.eSweden_EKS10 Or eNad = enumEcNad.eSweden_EKS11 Or eNad = enumEcNad.eSweden_EKS12 Or eNad = enumEcNad.eSweden_BFS2024_6
        End Get
        Set(ByVal Value As Boolean)
            ' The assigned Value is ignored, and any assignment resets to the default.
            mbModifierad = mbModifierad Or (eNadDefault <> eNad)
            eNad = eNadDefault
        End Set
    End Property
    Shared Function NadDenmark() As Boolean
        Return eNad = synolor.enumEcNad.eDenmark
    End Function
    Shared Function NadNorway() As Boolean
        Return eNad = synolor.enumEcNad.eNorway
    End Function
    ''' <summary>
    ''' True for every annex except EKS11, EKS12 and BFS2024_6; eq610a_std returns the exact
    ''' opposite.
    ''' </summary>
    Shared Function eq610a() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS11, enumEcNad.eSweden_EKS12, enumEcNad.eSweden_BFS2024_6
            Case Else
                Return True
        End Select
        Return False
    End Function
    Shared Function eq610a_std() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS11, enumEcNad.eSweden_EKS12, enumEcNad.eSweden_BFS2024_6
            Case Else
                Return False
        End Select
        Return True
    End Function
    ''' <summary>
    ''' False only for EKS10, EKS11, EKS12 and BFS2024_6, so EKS9 still returns true.
    ''' </summary>
    Shared Function eq610b_std() As Boolean
        Select Case eNad
            Case enumEcNad.eSweden_EKS10, enumEcNad.eSweden_EKS11, enumEcNad.eSweden_EKS12, enumEcNad.eSweden_BFS2024_6
            Case Else
                Return True
        End Select
        Return False
    End Function

    Public Shared Property desc() As String
        Get
            Return NadList(eNad)
        End Get
        Set(ByVal Value As String)
            ' Empty text or text starting with a capital S selects the default, and an unknown key
            ' gives FindIndex -1, which also falls back to the default.
            If Value = Nothing Or Left(Value, 1) = "S" Then
                eNad = eNadDefault
            Else
                eNad = CType(NadList.FindIndex(Function(x) x = Value), enumEcNad)
                If eNad = -1 Then
                    eNad = eNadDefault
                End If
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
    ''' Every annex other than Norway and Denmark, including the standard one, gets SS.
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
    Public Sub GetIndataParam()
        ' The stored text passes through the desc setter, so unknown text falls back to the
        ' default without setting the modified flag.
        desc = cyraDex.InputParam.GetIndataParamText(enumInPar.eSystem_Norm, 0, 0)
    End Sub
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSystem_Norm, desc, 0, 0)
    End Sub

    ''' <summary>
    ''' Read-and-clear: it returns true at most once per recorded change.
    ''' </summary>
    Public Shared Function Modifierad() As Boolean
        If mbModifierad Then
            mbModifierad = False
            Return True
        End If
        Return False
    End Function

    Public Sub New()
        ' A missing or unknown saved key gives -1 and falls back to the default, as in desc.
        eNad = NadList.FindIndex(Function(x) x = My.Settings.Nad)
        If eNad = -1 Then
            eNad = eNadDefault
        End If
    End Sub

End Class
