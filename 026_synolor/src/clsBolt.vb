''' <summary>
''' Models one bolt of a steel connection: it picks a bolt grade, a size and a plate grade from
''' three option lists, derives the hole, areas, head, nut and washer geometry and a rounded bolt
''' length, and computes design resistances from them. Update is the central step: it refreshes the
''' grade strengths, copies one size row into private fields, sizes both washers, recomputes Length
''' and sets the plate strength last. The resistance properties read those fields together with the
''' live flags and distance objects, so after changing Dimension, Normalstora or PlatKvalite
''' directly, Update must run before any result is read. Lengths are in metres, and with strengths
''' given as N/mm² values such as 800, the extra factor 1000 makes each resistance come out in kN.
''' </summary>
Public Class clsBolt


    ''' <summary>
    ''' Bolt grade list; its index 0, 1 or 2 selects the strength pair in UpdateKvalite, the washer
    ''' sizing in Update and the shear factors in Fv_rd.
    ''' </summary>
    Public Kvalite As New clsAlternativLista
    ''' <summary>
    ''' Size list; its index picks one row of the size table in Update and one minimum-length pair
    ''' in CalcSkruvLengd.
    ''' </summary>
    Public Dimension As New clsAlternativLista
    ''' <summary>
    ''' Plate grade list, read only at the end of Update to set m_fuplt.
    ''' </summary>
    Public PlatKvalite As New clsAlternativLista
    ''' <summary>
    ''' When true, Fv_rd uses the full area m_Area instead of the smaller m_Areas; the flag is read
    ''' live on every call.
    ''' </summary>
    Public Stam As New clsCheckJN
    ''' <summary>
    ''' True keeps the hole at m_d0_normala; false widens m_d0 in Update and brings in the 0.8 and
    ''' 0.85 reduction factors in the bearing and shear properties.
    ''' </summary>
    Public Normalstora As New clsCheckJN

    ''' <summary>
    ''' Edge distances, spacings and thickness t in metres; the bearing properties read their num
    ''' values directly.
    ''' </summary>
    Public e1 As New clsFlyttal
    Public p1 As New clsFlyttal
    Public e2 As New clsFlyttal
    Public p2 As New clsFlyttal
    Public t As New clsFlyttal

    ''' <summary>
    ''' Nominal diameter in metres, zero until Update has run.
    ''' </summary>
    Private m_d As Single
    ''' <summary>
    ''' Hole used for the minimum distances; it equals m_d0_normala only if Normalstora was true at
    ''' the last Update.
    ''' </summary>
    Private m_d0 As Single
    ''' <summary>
    ''' Normal hole diameter, used by both bearing formulas whatever Normalstora is.
    ''' </summary>
    Private m_d0_normala As Single
    Private m_Area As Single
    Private m_Areas As Single
    Private m_fyb As Single
    Private m_fub As Single
    ''' <summary>
    ''' 470 matches the plate index 2 that Std selects, and it is overwritten at the end of every
    ''' Update.
    ''' </summary>
    Private m_fuplt As Single = 470 '235 37

    ''' <summary>
    ''' Partial factor that divides every resistance below.
    ''' </summary>
    Const gammaM2 As Single = 1.2
    Public Property Top_height As Single
    Public Property Span_size As Single
    Public Property Top_diam As Single
    ''' <summary>
    ''' 0.08 holds only until CalcSkruvLengd runs.
    ''' </summary>
    Public Property Length As Single = 0.08
    Public Property socket_size As Single

    ''' <summary>
    ''' Change it through Plate_thickness so that the bolt length is recomputed.
    ''' </summary>
    Private m_Plate_thickness As Single = 0.015
    Public Property Mutter_height As Single
    Public Property Price As Single
    ''' <summary>
    ''' Plate thickness plus both washer heights, written by CalcSkruvLengd.
    ''' </summary>
    Public Property Klamlangd As Single

    Public Washer_top As New clsWasher
    Public Washer_bot As New clsWasher


    ''' <summary>
    ''' Only fills the lists; until Update runs or eDim is assigned, m_d and the areas stay zero, so
    ''' every resistance is zero.
    ''' </summary>
    Public Sub New()
        Std()
    End Sub
    ''' <summary>
    ''' The index is set before Update so that the size row taken matches e.
    ''' </summary>
    Public Sub New(ByVal e As enumSkruvDim)
        Std()
        Dimension.Index = e
        Update()
    End Sub
    ''' <summary>
    ''' Items are stored in order, so the defaults are grade 8.8 (index 1, as DescQ maps it), size
    ''' M16 (Update case 2) and plate 355.
    ''' </summary>
    Private Sub Std()
        With Kvalite
            .MaxAntal = 3
            .AddItem = "355"
            .AddItem = "8.8"
            .AddItem = "10.9"
            .Index = 1
        End With
        With Dimension
            .MaxAntal = 9
            .AddItem = "M10"
            .AddItem = "M12"
            .AddItem = "M16"
            .AddItem = "M20"
            .AddItem = "M22"
            .AddItem = "M24"
            .AddItem = "M27"
            .AddItem = "M30"
            .AddItem = "M36"
            .Index = 2
        End With
        With PlatKvalite
            .MaxAntal = 3
            .AddItem = "235"
            .AddItem = "275"
            .AddItem = "355"
            .Index = 2
        End With
        With e1
            .num = 0.04
            .FormatTal = "0"
            .MinTal = 0.01
            .MaxTal = 0.2
        End With
        With p1
            .num = 0.07
            .FormatTal = "0"
            .MinTal = 0.01
            .MaxTal = 0.2
        End With
        With e2
            .num = 0.04
            .FormatTal = "0"
            .MinTal = 0.01
            .MaxTal = 0.2
        End With
        With p2
            .num = 0.07
            .FormatTal = "0"
            .MinTal = 0.01
            .MaxTal = 0.2
        End With
        With t
            .num = 0.015
            .FormatTal = "0"
            .MinTal = 0.003
            .MaxTal = 0.05
        End With
        Stam.Value = False
        Normalstora.Value = True
    End Sub
    Public Property eKvalite() As enumSkruvKvalite
        Get
            Return Kvalite.Index
        End Get
        Set(ByVal Value As enumSkruvKvalite)
            ' Only fyb and fub are refreshed here; washers, Length and the size row keep their old
            ' values until Update runs.
            Kvalite.Index = Value
            UpdateKvalite()
        End Set
    End Property

    Public Property eDim() As enumSkruvDim
        Get
            Return Dimension.Index
        End Get
        Set(ByVal Value As enumSkruvDim)
            Dimension.Index = Value
            ' A full Update, so the geometry, washers and length follow the new size.
            Update()
        End Set
    End Property
    Public ReadOnly Property dmm() As Single
        Get
            Return m_d * 1000
        End Get
    End Property
    Public Property Plate_thicknessmm() As Single
        Get
            Return Plate_thickness * 1000
        End Get
        Set(value As Single)
            Plate_thickness = value / 1000
        End Set
    End Property
    Public Property Plate_thickness() As Single
        Get
            Return m_Plate_thickness
        End Get
        Set(ByVal value As Single)
            m_Plate_thickness = value
            ' Recomputes Length with the current washer heights; the bearing thickness t is not
            ' changed.
            CalcSkruvLengd()
        End Set
    End Property
    Public ReadOnly Property Desc() As String
        Get
            Return DescDim + " " + DescQ
        End Get
    End Property
    Public ReadOnly Property DescQ() As String
        Get
            ' For an index outside 0 to 2 the getter falls through and returns Nothing.
            Select Case Kvalite.Index
                Case 0
                    Return "355"
                Case 1
                    Return "8.8"
                Case 2
                    Return "10.9"
            End Select
        End Get
    End Property
    Public ReadOnly Property DescDim() As String
        Get
            Select Case eDim
                Case enumSkruvDim.eM10
                    Return "M10"
                Case enumSkruvDim.eM12
                    Return "M12"
                Case enumSkruvDim.eM16
                    Return "M16"
                Case enumSkruvDim.eM20
                    Return "M20"
                Case enumSkruvDim.eM22
                    Return "M22"
                Case enumSkruvDim.eM24
                    Return "M24"
                Case enumSkruvDim.eM27
                    Return "M27"
                Case enumSkruvDim.eM30
                    Return "M30"
                Case enumSkruvDim.eM36
                    Return "M36"
            End Select
        End Get
    End Property


    ''' <summary>
    ''' Minimum edge distance from the current hole; an M16 with the normal hole of 0.018 gives
    ''' 0.0216 m.
    ''' </summary>
    Public ReadOnly Property e1_min() As Single
        Get
            Return 1.2 * m_d0
        End Get
    End Property
    Public ReadOnly Property e2_min() As Single
        Get
            Return 1.2 * m_d0
        End Get
    End Property
    Public ReadOnly Property radius() As Single
        Get
            Return m_d / 2
        End Get
    End Property

    ''' <summary>
    ''' For a hole of 0.018 the minimum spacings are 0.0396 m here and 0.0432 m in p2_min.
    ''' </summary>
    Public ReadOnly Property p1_min() As Single
        Get
            Return 2.2 * (m_d0)
        End Get
    End Property
    Public ReadOnly Property p2_min() As Single
        Get
            Return 2.4 * (m_d0)
        End Get
    End Property

    Public ReadOnly Property Area() As Single
        Get
            Return m_Area
        End Get
    End Property

    Public ReadOnly Property Areas() As Single
        Get
            Return m_Areas
        End Get
    End Property
    Public ReadOnly Property d() As Single
        Get
            Return m_d
        End Get
    End Property
    Public ReadOnly Property d0() As Single
        Get
            Return m_d0
        End Get
    End Property
    Public ReadOnly Property fub() As Single
        Get
            Return m_fub
        End Get
    End Property
    Public ReadOnly Property fuplt() As Single
        Get
            Return m_fuplt
        End Get
    End Property


    ''' <summary>
    ''' A quarter and a half of the head diameter.
    ''' </summary>
    Public ReadOnly Property top_dx_1() As Single
        Get
            Return Top_diam / 4
        End Get
    End Property
    Public ReadOnly Property top_dx_2() As Single
        Get
            Return Top_diam / 2
        End Get
    End Property

    ''' <summary>
    ''' Sets Klamlangd, then picks Length in 5 mm steps for grade 10.9 and in 10 mm steps for the
    ''' other grades. For 10.9 it rounds the clamp length plus Lmin2 up, then shortens while Length
    ''' minus Lmin exceeds the clamp length. Example for M16 with a clamp length of 0.023:
    ''' ceiling(0.041/0.005)=9 gives 0.045, and 0.045-0.018 is not above 0.023, so it stays. Other
    ''' grades add the nut height and 0.45 of a step before rounding up, then lengthen until Length
    ''' minus (nut height plus 0.005) reaches the clamp length. With nut 0.013: ceiling(4.05)=5
    ''' gives 0.05 m.
    ''' </summary>
    Private Sub CalcSkruvLengd()

        Klamlangd = Plate_thickness + Washer_top.height + Washer_bot.height
        Dim Lmin As Single
        Dim Lmin2 As Single

        ' This branch does not use Mutter_height; a size outside the listed cases would leave Lmin
        ' and Lmin2 at zero.
        If eKvalite = enumSkruvKvalite.e10_9 Then
            Select Case eDim
                Case enumSkruvDim.eM10
                    Lmin = 0.019
                    Lmin2 = 0.014
                Case enumSkruvDim.eM12
                    Lmin = 0.019
                    Lmin2 = 0.014
                Case enumSkruvDim.eM16
                    Lmin = 0.023
                    Lmin2 = 0.018
                Case enumSkruvDim.eM20
                    Lmin = 0.027
                    Lmin2 = 0.022
                Case enumSkruvDim.eM22
                    Lmin = 0.028
                    Lmin2 = 0.023
                Case enumSkruvDim.eM24
                    Lmin = 0.031
                    Lmin2 = 0.026
                Case enumSkruvDim.eM27
                    Lmin = 0.034
                    Lmin2 = 0.029
                Case enumSkruvDim.eM30
                    Lmin = 0.036
                    Lmin2 = 0.031
                Case enumSkruvDim.eM36
                    Lmin = 0.036
                    Lmin2 = 0.031
            End Select
            Length = System.Math.Ceiling((Klamlangd + Lmin2) / 0.005) * 0.005
            Do While Length - Lmin > Klamlangd
                Length -= 0.005
            Loop
        Else
            Length = System.Math.Ceiling((Klamlangd + Mutter_height) / 0.01 + 0.45) * 0.01
            Do While Length - (Mutter_height + 0.005) < Klamlangd
                Length += 0.01
            Loop
        End If
    End Sub

    ''' <summary>
    ''' fk comes from e2 and is capped at 2.5, and fmin is the least of e1/(3·d0), fub/fuplt and 1.
    ''' Example for M16 8.8 on a 355 plate with e1 = e2 = 0.04 and t = 0.015: fk is 4.52, capped to
    ''' 2.5, and fmin is 0.741, so 2.5·0.741·470·1000·0.016·0.015/1.2 ≈ 174 kN.
    ''' </summary>
    Public ReadOnly Property Fb_rd_kant() As Single
        Get
            Dim fk As Single
            Dim fu As Single
            Dim fmin As Single
            Dim alfa As Single = 1.0
            If Normalstora.Value = False Then
                alfa = 0.8
            End If
            fk = System.Math.Min(2.8 * e2.num / (m_d0_normala) - 1.7, 2.5)
            fu = e1.num / (3 * m_d0_normala)
            fmin = System.Math.Min(fu, m_fub / m_fuplt)
            fmin = System.Math.Min(fmin, 1.0)
            Return alfa * fk * fmin * m_fuplt * 1000 * m_d * t.num / gammaM2
        End Get
    End Property
    ''' <summary>
    ''' Same form as Fb_rd_kant, driven by p1 and p2. The same M16 case with p1 = p2 = 0.07 gives fk
    ''' 3.74, capped to 2.5, and fu 1.046, capped to 1, about 235 kN. Small spacings can make fk or
    ''' fu negative, and the result then turns negative.
    ''' </summary>
    Public ReadOnly Property Fb_rd_inre() As Single
        Get
            Dim fu As Single
            Dim fmin As Single
            Dim alfa As Single = 1.0
            Dim fk As Single
            If Normalstora.Value = False Then
                alfa = 0.8
            End If
            fk = System.Math.Min(1.4 * p2.num / m_d0_normala - 1.7, 2.5)
            fu = p1.num / (3 * m_d0_normala) - 0.25
            fmin = System.Math.Min(fu, m_fub / m_fuplt)
            fmin = System.Math.Min(fmin, 1.0)
            Return alfa * fk * fmin * m_fuplt * 1000 * m_d * t.num / gammaM2
        End Get
    End Property

    ''' <summary>
    ''' kv drops to 0.85 for grades 8.8 and 10.9 when Normalstora is false, and av is 0.5 only for
    ''' 10.9 on m_Areas. For M16 8.8 on m_Areas: 0.6·800·1000·0.000157/1.2 = 62.8 kN.
    ''' </summary>
    Public ReadOnly Property Fv_rd() As Single
        Get
            Dim kv As Single = 1.0
            Dim A As Single
            If Stam.Value = True Then
                A = m_Area
            Else
                A = m_Areas
            End If
            Dim av As Single
            Select Case Kvalite.Index
                Case 0
                    av = 0.6
                Case 1
                    If Normalstora.Value = False Then
                        kv = 0.85
                    End If
                    av = 0.6
                Case 2
                    If Normalstora.Value = False Then
                        kv = 0.85
                    End If
                    If Stam.Value = True Then
                        av = 0.6
                    Else
                        av = 0.5
                    End If
            End Select
            Return kv * av * m_fub * 1000 * A / gammaM2
        End Get
    End Property
    Public ReadOnly Property Ft_rd() As Single
        Get
            ' For M16 8.8: 0.9·800·1000·0.000157/1.2 ≈ 94.2 kN.
            Return 0.9 * m_fub * 1000 * m_Areas / (gammaM2)
        End Get
    End Property
    Public ReadOnly Property Fvb_rd() As Single
        Get
            ' fyb is clamped to 235–640, so grades 8.8 and 10.9 both give av 0.248 and the 355
            ' grade gives 0.3335.
            Dim av As Single = 0.44 - 0.0003 * System.Math.Max(System.Math.Min(m_fyb, 640), 235)
            Return av * m_fub * 1000 * Areas / gammaM2
        End Get
    End Property
    ''' <summary>
    ''' The order is needed: strengths first, then the size row, then the washers, which need m_d,
    ''' then CalcSkruvLengd, which needs the washer and nut heights, and the plate strength last.
    ''' </summary>
    Public Sub Update()
        UpdateKvalite()

        Select Case Dimension.Index
            Case 0
                m_d = 0.01
                m_d0_normala = m_d + 0.001 '0.011
                ' The flag is read only at this moment, so toggling Normalstora later needs
                ' another Update to change m_d0.
                If Normalstora.Value = True Then
                    m_d0 = m_d0_normala '0.011
                Else
                    m_d0 = m_d + 0.003
                End If
                m_Area = 0.000078
                m_Areas = 0.000058 ' As = 58 mm2
                Span_size = 0.016
                Top_height = 0.0064
                Top_diam = 0.01777
                Mutter_height = 0.0064
                socket_size = Span_size + 0.006
                Price = 20.0
            Case 1 'M12
                m_d = 0.012 ' 0.012
                m_d0_normala = m_d + 0.001 '0.013
                If Normalstora.Value = True Then
                    m_d0 = m_d0_normala '0.013
                Else
                    m_d0 = m_d + 0.003
                End If
                m_Area = 0.000113 ' As = 113 mm2
                m_Areas = 0.0000843
                Span_size = 0.019
                Top_height = 0.008
                Top_diam = 0.0211
                Mutter_height = 0.01
                socket_size = Span_size + 0.006
                Price = 20.0
            Case 2 ' M16
                m_d = 0.016 ' 0.016
                m_d0_normala = m_d + 0.002 ' 0.018
                If Normalstora.Value = True Then
                    m_d0 = m_d0_normala '0.018
                Else
                    m_d0 = m_d + 0.004
                End If
                m_Area = 0.000201 ' As = 201 mm2
                m_Areas = 0.000157
                Span_size = 0.024
                Top_height = 0.01
                Top_diam = 0.02675
                socket_size = Span_size + 0.008
                Mutter_height = 0.013
                Price = 20.0
            Case 3 ' M20
                m_d = 0.02
                m_d0_normala = m_d + 0.002 ' 0.022
                If Normalstora.Value = True Then
                    m_d0 = m_d0_normala '0.022
                Else
                    m_d0 = m_d + 0.004
                End If
                m_Area = 0.000314 ' As = 314 mm2
                m_Areas = 0.000245
                Span_size = 0.03
                Top_height = 0.013
                Top_diam = 0.03533
                socket_size = Span_size + 0.009
                Mutter_height = 0.016
                Price = 20.0
            Case 4 ' M22
                m_d = 0.022
                m_d0_normala = m_d + 0.002 ' 0.024
                If Normalstora.Value = True Then
                    m_d0 = m_d0_normala '0.024
                Else
                    m_d0 = m_d + 0.004
                End If
                m_Area = 0.00038 ' As = 380 mm2
                m_Areas = 0.000303
                Span_size = 0.032
                Top_height = 0.014
                Top_diam = 0.03572
                socket_size = Span_size + 0.01
                Mutter_height = 0.018
                Price = 20.0
            Case 5 ' M24
                m_d = 0.024
                m_d0_normala = m_d + 0.002 ' 0.026
                If Normalstora.Value = True Then
                    m_d0 = m_d0_normala '0.026
                Else
                    m_d0 = m_d + 0.006
                End If
                m_Area = 0.000452 ' As = 452 mm2
                m_Areas = 0.000353
                Span_size = 0.036
                Top_height = 0.015
                Top_diam = 0.03998
                socket_size = Span_size + 0.011
                Mutter_height = 0.019
                Price = 26.0
            Case 6 ' M27
                m_d = 0.027
                m_d0_normala = m_d + 0.002 ' 0.029
                If Normalstora.Value = True Then
                    m_d0 = m_d0_normala '0.029
                Else
                    m_d0 = m_d + 0.008
                End If
                m_Area = 0.000573 '= 573 mm2
                m_Areas = 0.000459
                Span_size = 0.041
                Top_height = 0.017
                Top_diam = 0.0452
                socket_size = Span_size + 0.014
                Mutter_height = 0.022
                Price = 40.0
            Case 7 ' M30
                m_d = 0.03
                m_d0_normala = m_d + 0.003 ' 0.033
                If Normalstora.Value = True Then
                    m_d0 = m_d0_normala '0.033
                Else
                    m_d0 = m_d + 0.008
                End If
                m_Area = 0.000707 '= 707 mm2
                m_Areas = 0.000561
                Span_size = 0.05
                Top_height = 0.019
                Top_diam = 0.05085
                socket_size = Span_size + 0.016
                Mutter_height = 0.024
                Price = 55.0
            Case 8 ' M36
                m_d = 0.036
                m_d0_normala = m_d + 0.003 ' 0.039
                If Normalstora.Value = True Then
                    m_d0 = m_d0_normala '0.039
                Else
                    m_d0 = m_d + 0.008
                End If
                m_Area = 0.001017 '= 1017 mm2
                m_Areas = 0.000817
                Span_size = 0.055
                Top_height = 0.023
                Top_diam = 0.06079
                socket_size = Span_size + 0.016
                Mutter_height = 0.031
                Price = 55.0
        End Select

        ' Grades 0 and 1 share one washer sizing, and grade 2 uses the 10.9 sizing.
        Select Case Kvalite.Index
            Case 0
                Washer_top.Size_brb(m_d)
                Washer_bot.Size_brb(m_d)
            Case 1
                Washer_top.Size_brb(m_d)
                Washer_bot.Size_brb(m_d)
            Case 2
                Washer_top.Size10_9(m_d)
                Washer_bot.Size10_9(m_d)
        End Select
        ' Must follow the washer sizing, because Klamlangd adds both washer heights.
        CalcSkruvLengd()

        ' Runs after the length step, so it affects only the bearing results.
        Select Case PlatKvalite.Index
            Case 0
                m_fuplt = 360
            Case 1
                m_fuplt = 410
            Case 2
                m_fuplt = 470
        End Select
    End Sub

    ''' <summary>
    ''' Sets the bolt's yield and ultimate strength; index 1 gives 640 and 800, which feed Fvb_rd
    ''' and the shear, tension and bearing formulas.
    ''' </summary>
    Private Sub UpdateKvalite()
        Select Case Kvalite.Index
            Case 0
                m_fyb = 355
                m_fub = 470
            Case 1
                m_fyb = 640
                m_fub = 800
            Case 2
                m_fyb = 900
                m_fub = 1000
        End Select
    End Sub
End Class
