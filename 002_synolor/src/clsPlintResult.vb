''' <summary>
''' Holds required reinforcement areas and turns them into bar counts, bar positions and a label.
''' The bar diameter is Shared, so it is common to all instances. diam must be set first, because it
''' fills Asjarn, which every count divides by.
''' </summary>
Public Class clsPlintResult
  Public As_erf_ULS As Single
  Public As_erf_SLS As Single
  Public Sigmastedge As Single
  Public wk As Single
  Public NDragband As Integer       'Antal dragband
  Private Shared mfi As Single        'Diameter kolumnarmering
  Public Shared Asjarn As Single      'AsJärn = arean av ett järn i löpmeter

  ''' <summary>
  ''' Resets only the computed values; NDragband and the shared diameter are kept.
  ''' </summary>
  Public Sub clear()
    As_erf_ULS = 0
    As_erf_SLS = 0
    Sigmastedge = 0
    wk = 0
  End Sub

  Public Shared Property diam() As Single
    Get
      Return mfi
    End Get
    Set(ByVal Value As Single)
      mfi = Value
      ' Example: diam 0.016 gives Asjarn = π·0.016²/4 ≈ 2.01e-4.
      Asjarn = Math.PI * diam ^ 2 / 4
    End Set
  End Property

  Public Function AntalJarn() As Integer
    ' The larger of the ULS and SLS areas governs and is rounded up: 1.0e-3 / 2.01e-4 ≈ 4.97 gives
    ' 5 bars.
    Return Math.Ceiling(Math.Max(As_erf_ULS, As_erf_SLS) / Asjarn)
  End Function

  Public Sub Reinforcement(Left As Single, Right As Single, scrd As List(Of Single))
    ' Bars are spread over a 0.4 band around each of Left and Right. With 4 bars the step is 0.1
    ' and the offsets are -0.2, -0.1, 0 and 0.1.
    Dim stegx As Single = 0.4 / AntalJarn()      'Avstånd mellan järn

    Dim xstart As Single = -stegx * AntalJarn() / 2
    For j = 1 To AntalJarn()
      scrd.Add(Left + xstart)
      xstart += stegx
    Next
    xstart = -stegx * AntalJarn() / 2
    For j = 1 To AntalJarn()
      scrd.Add(Right + xstart)
      xstart += stegx
    Next

  End Sub
  Public Function Reinforcement() As String
    ' With the "#" format a count of 0 prints as an empty string.
    Return AntalJarn().ToString("#") + " " + System.Convert.ToChar(934) + (1000 * mfi).ToString("0")
  End Function

  Public Function Sum_As_erf_ULS() As Single
    Return NDragband * As_erf_ULS
  End Function

  Public Function Sum_As_erf_SLS() As Single
    Return NDragband * As_erf_SLS
  End Function

  ''' <summary>
  ''' Rounds up per band before multiplying, so it returns a bar count, whereas Sum_As_erf_ULS
  ''' returns an area.
  ''' </summary>
  Public Function Sum_As_ULS() As Integer
    Return NDragband * Math.Ceiling(As_erf_ULS / Asjarn)
  End Function

  Public Function Sum_As_SLS() As Integer
    Return NDragband * Math.Ceiling(As_erf_SLS / Asjarn)
  End Function


End Class
