''' <summary>
''' Keeps the chosen pile count (2, 3, 4 or 6) in a selectable list. From it, the class derives the
''' enum type, whether y reinforcement applies, and how many bands run in x and y. Npalar reads and
''' writes the raw number, and Index maps it to and from enumTyp. The other functions branch on
''' Index, so any number outside the list behaves as 6.
''' </summary>
Public Class clsPlinttyp

  Public Lista As clsAlternativLista

  Public Sub New()
    Lista = New clsAlternativLista
    With Lista
      .MaxAntal = 4
      .AddItem = "2"
      .AddItem = "3"
      .AddItem = "4"
      .AddItem = "6"
      .Index = 2
    End With
  End Sub

  Public Enum enumTyp
    e2palar
    e3palar
    e4palar
    e6palar
  End Enum

  ''' <summary>
  ''' True only for e4palar and e6palar.
  ''' </summary>
  Function Arm_y() As Boolean
    Select Case Index
      Case enumTyp.e4palar, enumTyp.e6palar
        Return True
    End Select
    Return False
  End Function

  Public Property Index() As enumTyp
    Get
      ' Any count other than 2, 3 or 4, such as 5 or 0, reads as e6palar.
      Select Case Lista.num
        Case 2
          Return enumTyp.e2palar
        Case 3
          Return enumTyp.e3palar
        Case 4
          Return enumTyp.e4palar
        Case Else
          Return enumTyp.e6palar
      End Select
    End Get
    Set(Value As enumTyp)
      Select Case Value
        Case enumTyp.e2palar
          Lista.num = 2
        Case enumTyp.e3palar
          Lista.num = 3
        Case enumTyp.e4palar
          Lista.num = 4
        Case Else
          Lista.num = 6
      End Select
    End Set
  End Property

  Public Property Npalar() As Integer
    Get
      Return Lista.num
    End Get
    Set(Value As Integer)
      ' No check is made here; a value outside 2, 3, 4 and 6 is stored as given.
      Lista.num = Value
    End Set
  End Property


  ''' <summary>
  ''' Example: 3 piles give 1 band here and 2 in NDragband_y; 6 piles give 2 and 3.
  ''' </summary>
  Function NDragband_x() As Integer
    Select Case Index
      Case enumTyp.e2palar
        Return 1
      Case enumTyp.e3palar
        Return 1
      Case enumTyp.e4palar
        Return 2
      Case Else
        Return 2
    End Select
  End Function

  Function NDragband_y() As Integer
    Select Case Index
      Case enumTyp.e2palar
        Return 0
      Case enumTyp.e3palar
        Return 2
      Case enumTyp.e4palar
        Return 2
      Case Else
        Return 3
    End Select
  End Function

  Public Sub GetIndataParam()
    ' Loads the count from the stored input under ePale_antal; SetIndataParam writes it back under
    ' the same key.
    Npalar = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePale_antal, 0, 0)
  End Sub

  Public Sub SetIndataParam()
    cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePale_antal, Npalar, 0, 0)
  End Sub


End Class
