''' <summary>
''' Computes a drawing scale and an axis tick layout from a set of diagram values. SetSkala (array)
''' and Define (list) both find the extremes and pick the scale that fits the larger magnitude into
''' half of zmax. They then shrink that scale to a rounded value and call SetAxelParametrar.
''' SetAxelParametrar chooses one tick spacing through Div and sets tick counts and axis lengths
''' through SetAntalTic, flipping signs for moment and eas diagrams. The read-only properties expose
''' the results.
''' </summary>
Public Class clsSkalan
    Dim fMin As Single = 0 ' minimum
    Dim fMax As Single = 0 ' maximum

    Dim m_Skala As Single

    Dim m_TicMin As Integer ' Antal
    Dim m_LengdMin As Single
    Dim m_TicMax As Integer ' Antal
    Dim m_LengdMax As Single

    Dim m_DiagramTyp As enumDiagramTyp

    Dim m_bMaxAxel As Boolean ' Skall horisontell axel dras vid val max talet
    Dim m_bMinAxel As Boolean ' Skall horisontell axel dras vid val min talet

    ' Kraft kNm
    ' Skjuv kNcm2
    Sub New()
    End Sub

#Region "Properties - Accessors"
    WriteOnly Property DiagramTyp() As enumDiagramTyp
        Set(ByVal Value As enumDiagramTyp)
            m_DiagramTyp = Value
        End Set
    End Property
    ReadOnly Property MaxTal() As Single
        Get
            MaxTal = fMax
        End Get
    End Property
    ReadOnly Property MinTal() As Single
        Get
            MinTal = fMin
        End Get
    End Property
    ReadOnly Property MaxAxel() As Boolean
        Get
            MaxAxel = m_bMaxAxel
        End Get
    End Property
    ReadOnly Property MinAxel() As Boolean
        Get
            MinAxel = m_bMinAxel
        End Get
    End Property
    ReadOnly Property TicMin() As Integer
        Get
            TicMin = m_TicMin
        End Get
    End Property
    ReadOnly Property LengdMin() As Single
        Get
            LengdMin = m_LengdMin
        End Get
    End Property
    ReadOnly Property TicMax() As Integer
        Get
            TicMax = m_TicMax
        End Get
    End Property
    ReadOnly Property LengdMax() As Single
        Get
            LengdMax = m_LengdMax
        End Get
    End Property
    ''' <summary>
    ''' Tic and Lengd report whichever side has the larger axis length; Lengd is negated for moment,
    ''' eas and eas2 diagrams.
    ''' </summary>
    ReadOnly Property Tic() As Integer
        Get
            If Math.Abs(m_LengdMax) > Math.Abs(m_LengdMin) Then
                Tic = Math.Abs(m_TicMax)
            Else
                Tic = Math.Abs(m_TicMin)
            End If
        End Get
    End Property
    ReadOnly Property Lengd() As Single
        Get
            Dim fLengd As Single

            If Math.Abs(m_LengdMax) > Math.Abs(m_LengdMin) Then
                fLengd = Math.Abs(m_LengdMax)
            Else
                fLengd = Math.Abs(m_LengdMin)
            End If

            If m_DiagramTyp = enumDiagramTyp.emoment Or m_DiagramTyp = enumDiagramTyp.eas Or m_DiagramTyp = enumDiagramTyp.eas2 Then
                fLengd = -fLengd
            End If

            Lengd = fLengd
        End Get
    End Property
    ReadOnly Property Skala() As Single
        Get

            Skala = m_Skala
        End Get
    End Property
#End Region
    ' Bestämmer skalan 
    Sub SetSkala(ByVal zmax As Single, ByVal AntalKordinater As Integer, ByRef f() As Single)
        Dim ten As Single
        Dim iten As Integer
        Dim SkalaY As Single
        Dim SkalaX As Single
        Dim i As Integer

        ' The sentinels are replaced by the first value. With zero coordinates they remain,
        ' leaving fMax negative and fMin positive.
        fMax = -10000000
        fMin = 10000000

        For i = 0 To AntalKordinater - 1

            If f(i) > fMax Then
                fMax = f(i)
            End If
            If f(i) < fMin Then
                fMin = f(i)
            End If
        Next


        ' Each side's scale maps its extreme to zmax/2, and the smaller scale wins. A zero extreme
        ' gets 1 000 000 so the other side decides. Example: zmax 200, fMax 50, fMin -20 gives
        ' SkalaY 2 and SkalaX 5, so the scale is 2.
        If fMax <> 0 Then
            SkalaY = zmax / Math.Abs(fMax) / 2
        Else
            SkalaY = 1000000
        End If
        If fMin <> 0 Then
            SkalaX = zmax / Math.Abs(fMin) / 2
        Else
            SkalaX = 1000000 ' Godtyckligt men skall vara större än SkalaY
        End If

        If SkalaY < SkalaX Then
            m_Skala = SkalaY
        Else
            m_Skala = SkalaX
        End If

        ' The scale is cut by one unit of 10^iten. Scale 2 gives log10 0.301, minus 1 is -0.699,
        ' CInt gives -1, ten = 20, then 19, so the scale becomes 1.9. Scale 0.04 becomes 0.03.
        ' Deflection diagrams are then halved.
        iten = CInt(Math.Log(m_Skala) / Math.Log(10) - 1)

        ten = CSng(m_Skala / Math.Pow(10, iten))

        ten = ten - 1

        m_Skala = CSng(ten * Math.Pow(10, iten))
        If m_DiagramTyp = enumDiagramTyp.eNedbojning Then
            m_Skala /= 2
        End If
        SetAxelParametrar()
    End Sub

    Sub Define(ByVal zmax As Single, ByRef f As List(Of Single))


        fMax = -10000000
        fMin = 10000000

        Dim ten As Single
        Dim iten As Integer
        Dim SkalaY As Single
        Dim SkalaX As Single

        For Each x As Single In f

            If x > fMax Then
                fMax = x
            End If
            If x < fMin Then
                fMin = x
            End If
        Next
        SkalaY = 1000000
        SkalaX = 1000000

        If fMax <> 0 Then
            SkalaY = zmax / Math.Abs(fMax) / 2
        End If
        If fMin <> 0 Then
            SkalaX = zmax / Math.Abs(fMin) / 2
        End If

        If SkalaY < SkalaX Then
            m_Skala = SkalaY
        Else
            m_Skala = SkalaX
        End If

        ' Log10(10) is 1, so this gives the same exponent as SetSkala.
        iten = CInt(Math.Log10(m_Skala) / Math.Log10(10) - 1)

        ten = CSng(m_Skala / Math.Pow(10, iten))

        ten = ten - 1

        m_Skala = CSng(ten * Math.Pow(10, iten))
        If m_DiagramTyp = enumDiagramTyp.eNedbojning Then
            m_Skala /= 2
        End If
        SetAxelParametrar()

    End Sub
    Private Sub SetAxelParametrar()
        Dim DIV1 As Integer
        Dim DIV2 As Integer


        ' Both sides use the larger spacing, so the ticks share one step across the axis.
        DIV1 = Div(fMax)
        DIV2 = Div(fMin)

        If DIV2 > DIV1 Then
            DIV1 = DIV2
        End If

        SetAntalTic(fMax, DIV1, m_TicMax, m_LengdMax)
        SetAntalTic(fMin, DIV1, m_TicMin, m_LengdMin)


        ' SetAntalTic already negated the lengths for moment and eas diagrams, so the sign tests
        ' are reversed for those types.
        If m_DiagramTyp = enumDiagramTyp.emoment Or m_DiagramTyp = enumDiagramTyp.eas Then
            m_bMaxAxel = m_LengdMax < 0
            m_bMinAxel = m_LengdMin > 0
        Else
            m_bMaxAxel = m_LengdMax > 0
            m_bMinAxel = m_LengdMin < 0
        End If
    End Sub

    Private Function Div(ByVal f As Single) As Integer
        Dim i As Integer
        Dim ndiv As Integer

        'Bestämmer  max eller min avståndet
        If Math.Abs(f) < 10 Then
            ndiv = 1
        ElseIf Math.Abs(f) < 50 Then
            ndiv = 5
        ElseIf Math.Abs(f) < 250 Then
            ndiv = 10
        ElseIf Math.Abs(f) < 1000 Then
            ndiv = 50
        Else
            ndiv = 100
        End If

        'Anpassar avståndet till skalan
        For i = ndiv To 10000 Step ndiv
            If Math.Abs(f) / i < 10 Then
                Div = i
                Exit For
            End If
        Next

    End Function
    Private Sub SetAntalTic(ByVal f As Single, ByVal Div As Integer, ByRef Tic As Integer, ByRef Lengd As Single)
        Dim lAntalDiv As Integer
        Dim AntalDiv As Double

        ' A zero spacing sets Tic to 0 and leaves Lengd as it was.
        If Div = 0 Then
            Tic = 0
            Exit Sub
        End If

        ' Int(x + 0.49) rounds to the nearest whole number with exact halves going down, and one
        ' extra tick is added. Example: f -320 with Div 50 gives Int(6.89) + 1 = 7 ticks and Lengd
        ' -350, which becomes 350 for moment and eas diagrams.
        AntalDiv = Int(Math.Abs(f) / Div + 0.49) + 1
        lAntalDiv = CInt(AntalDiv)
        Tic = lAntalDiv
        If f < 0 Then
            Lengd = -lAntalDiv * Div
        Else
            Lengd = lAntalDiv * Div
        End If

        If m_DiagramTyp = enumDiagramTyp.emoment Or m_DiagramTyp = enumDiagramTyp.eas Then
            Lengd = -Lengd
        End If

    End Sub
End Class
