''' <summary>
''' Holds the input for one grid position, Radx and Rady: shear choice, shape, sizes, placement and
''' a calculation flag. Each field wraps one input value with its allowed characters or range. The
''' properties convert the single-letter codes to enums and back. SetPelarPlassering derives the
''' placement codes from the grid position, and Modifierad reports whether any field changed.
''' </summary>
Public Class clsPelarDim
    Public Radx, Rady As clsHelTal
    Public Skjuv As clsAlternativLista
    Public Typ As clsAlternativ
    Public Bx, By As clsFlyttal
    Public Plattjocklek As clsFlyttal
    Public Du As clsFlyttal
    Public Plass As clsAlternativ
    Public Kant As clsAlternativ
    Public Calc As clsCheckJN
    Public Sub New()
        Radx = New clsHelTal
        Rady = New clsHelTal
        Skjuv = New clsAlternativLista

        ' Indexes 0 to 3 follow the order added. cSkjuv maps 0, 1 and 2 to "B", "S" and "N", and
        ' any other index, including 3, to "I".
        Skjuv.MaxAntal = 4
        Skjuv.AddItem = "Byglar" : Skjuv.AddItem = "Slingor" : Skjuv.AddItem = "Nedbockade" : Skjuv.AddItem = "Ingen"
        Skjuv.Index = 0

        Typ = New clsAlternativ
        ' Typ accepts only R or C; Beskrivning treats anything other than "C" as rectangular.
        Typ.TillatnaTecken = "RC"
        Typ.Value = "R"

        Bx = New clsFlyttal(0, 9.999, "####0", 0.25)
        By = New clsFlyttal(0, 9.999, "####0", 0.25)
        Plattjocklek = New clsFlyttal(0, 9.999, "####0", 0.25)
        Du = New clsFlyttal(0, 9.999, "####0", 0.2)
        Plass = New clsAlternativ
        Plass.TillatnaTecken = "IKH"
        Plass.Value = "I"
        Kant = New clsAlternativ
        Kant.TillatnaTecken = "XY"
        Kant.Value = "X"
        Calc = New clsCheckJN
        Calc.Value = False
    End Sub
    Public Property bCalc() As Boolean
        Get
            Return (Calc.Value)
        End Get
        Set(ByVal Value As Boolean)
            Calc.Value = Value
        End Set
    End Property
    Public Property ePlass() As enumPelarPlacering
        Get
            ' Any code other than "H" or "K" reads as an inner position.
            Select Case Plass.Value
                Case "H"
                    Return enumPelarPlacering.eHornPelare
                Case "K"
                    Return enumPelarPlacering.eKantPelare
                Case Else
                    Return enumPelarPlacering.eInnerpelare

            End Select
        End Get
        Set(ByVal Placering As enumPelarPlacering)
            Select Case Placering
                Case enumPelarPlacering.eInnerpelare
                    Plass.Value = "I"
                Case enumPelarPlacering.eKantPelare
                    Plass.Value = "K"
                Case enumPelarPlacering.eHornPelare
                    Plass.Value = "H"
            End Select
        End Set
    End Property
    Public Property eKant() As enumKantPelarPlacering
        Get
            Select Case Kant.Value
                Case "X"
                    Return enumKantPelarPlacering.eXkant
                Case Else
                    Return enumKantPelarPlacering.eYKant
            End Select
        End Get
        Set(ByVal k As enumKantPelarPlacering)
            ' Values outside the two handled cases leave Kant unchanged.
            Select Case k
                Case enumKantPelarPlacering.eXkant
                    Kant.Value = "X"
                Case enumKantPelarPlacering.eYKant
                    Kant.Value = "Y"
            End Select
        End Set
    End Property
    Public ReadOnly Property cSkjuv() As String
        Get

            Select Case Skjuv.Index
                Case 0
                    Return "B"
                Case 1
                    Return "S"
                Case 2
                    Return "N"
            End Select
            Return "I"
        End Get
    End Property
    ReadOnly Property Beskrivning() As String
        Get
            Select Case Typ.Value
                Case "C"
                    Return "Cirkulär pelare " & "diamter=" & Bx.txtmm
                Case Else
                    Return ("Rektangulär pelare " & "bx=" & Bx.txtmm & " by=" & By.txtmm)
            End Select
        End Get
    End Property
    Public Function Modifierad() As Boolean
        ' Or, not OrElse, is used, so every field's Modifierad is evaluated.
        Return (Radx.Modifierad Or Rady.Modifierad Or Skjuv.Modifierad Or _
                        Typ.Modifierad Or Bx.Modifierad Or By.Modifierad Or _
                        Plattjocklek.Modifierad Or Du.Modifierad Or Plass.Modifierad Or Calc.Modifierad Or Kant.Modifierad)
    End Function
    Public Function SetPelarPlassering(ByVal Radx As Short, ByVal Rady As Short, ByVal xcount As Integer, ByVal ycount As Integer) As Boolean
        ' Positions are 1-based, and the first or last row counts as an edge. With xcount 4 and
        ' ycount 3, (1,3) gives "H", (2,1) gives "K" with Kant "X", and (2,2) gives "I". Kant is
        ' left as it was for "H" and "I".
        Dim yyy As Boolean = (Rady = 1 Or Rady = ycount)
        Dim xxx As Boolean = (Radx = 1 Or Radx = xcount)
        If yyy And xxx Then
            Plass.Value = "H"
        ElseIf yyy Or xxx Then
            Plass.Value = "K"
            If yyy Then
                Kant.Value = "X"
            ElseIf xxx Then
                Kant.Value = "Y"
            End If
        Else
            Plass.Value = "I"
        End If
        Return True
    End Function
    Public Function VSARM() As Boolean
        ' InStr returns 0 when cSkjuv is not among "B", "S" and "N", so only the "I" case gives
        ' False.
        Return (InStr("BSN", cSkjuv) <> 0)
    End Function

End Class
