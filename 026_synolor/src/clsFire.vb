' Simulates steel heating under a logarithmic gas temperature curve and turns the result into
' drawing objects for a time diagram. CreateFire runs clsFireSteel4251.calc over 1800 s in 10 s
' steps, then takes three per-minute series from it: gas temperature, steel temperature, and the
' clsFireTabel ky_teta factor scaled by 1000 so it fits the same 0 to 1000 vertical range. Each
' series becomes a clsDrawObject with the same paper origin and scales, followed by one object for
' the vertical axis and one for the horizontal axis. clsFireTabel is a single lazily created
' instance that holds a temperature table and answers either by exact match or by interpolating
' between bracketing rows.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Public Class clsFire

    Private Const Pixelmm As Single = 20
    ''' <summary>
    ''' Shared with callers; CreateFire recalculates it on every call, replacing any earlier result
    ''' list.
    ''' </summary>
    Public fireSteel4251 As New clsFireSteel4251
    ''' <summary>
    ''' Appends five objects to drawObjects, in this order: gas curve, steel curve, ky_teta curve,
    ''' vertical axis, horizontal axis. Nothing already in the caller's list is removed.
    ''' </summary>
    Public Sub CreateFire(xwindow As Integer, zwindow As Integer, xstart As Integer, zstart As Integer, drawObjects As List(Of clsDrawObject))

        Dim fx As New List(Of Single)()
        Dim fy As New List(Of Single)()

        Dim dob As clsDrawObject
        ' Baseline for all curves and both axes, at 90% of the window height.
        Dim zCurveNull As Single = 0.9 * zwindow
        Dim fMax(0) As Single

        Dim skalan As New clsSkalan
        ' Leaves a 50-unit left margin: the start moves right and the usable width shrinks by the
        ' same amount, so the right edge stays where it was.
        xstart = xstart + 50
        xwindow = xwindow - 50


        ' A vertical range top of 1000 covers temperatures in degrees and also the ky_teta factor
        ' after it is multiplied by 1000.
        fMax(0) = 1000
        With skalan
            .DiagramTyp = enumDiagramTyp.eas2
            .SetSkala(zwindow * 0.9 * 2, 1, fMax)
        End With

        ' Horizontal pixels per minute. 0.03333 is about 1/30, matching the 30 minutes from
        ' calc(1800, ...). Example: an xwindow of 690 on entry becomes 640, giving (640 - 40) *
        ' 0.03333 ≈ 20 pixels per minute.
        Dim xSkala As Double = (xwindow - 40) * 0.03333

        ' Must run before the GetCoords calls, which read the list built here: one sample per
        ' whole minute, so 31 samples for minutes 0 to 30.
        fireSteel4251.calc(1800, 10)

        fireSteel4251.GetCoordsTetaG(fx, fy)

        dob = New clsDrawObject

        With dob
            .Id = 1
            .PixelPerPappersmm = Pixelmm
            .xwindow = xwindow
            .xstartgeom = 0
            .xstartpaper = xstart
            .zstartpaper = zCurveNull
            .LinjeTjocklek = enumLinjeTjocklek.etjock
            .LineColour = enumFarg.eBlue
            .Diagram(enumDiagramTyp.eas2, xSkala, -skalan.Skala, fx, fy)
        End With
        drawObjects.Add(dob)

        ' The GetCoords methods append rather than replace, so both lists are emptied before the
        ' next series.
        fx.Clear()
        fy.Clear()

        fireSteel4251.GetCoordsTetaM(fx, fy)

        dob = New clsDrawObject

        With dob
            .Id = 2
            .PixelPerPappersmm = Pixelmm
            .xwindow = xwindow
            .xstartgeom = 0
            .xstartpaper = xstart
            .zstartpaper = zCurveNull
            .LinjeTjocklek = enumLinjeTjocklek.etjock
            .LineColour = enumFarg.eRed
            .Diagram(enumDiagramTyp.eas2, xSkala, -skalan.Skala, fx, fy)
        End With
        drawObjects.Add(dob)

        fx.Clear()
        fy.Clear()

        fireSteel4251.GetCoordsky_teta(fx, fy)

        dob = New clsDrawObject

        With dob
            .Id = 2
            .PixelPerPappersmm = Pixelmm
            .xwindow = xwindow
            .xstartgeom = 0
            .xstartpaper = xstart
            .zstartpaper = zCurveNull
            .LinjeTjocklek = enumLinjeTjocklek.etjock
            .LineColour = enumFarg.eMagenta
            .Diagram(enumDiagramTyp.eas2, xSkala, -skalan.Skala, fx, fy)
        End With
        drawObjects.Add(dob)

        'Skala Z-axeln
        dob = Nothing
        dob = New clsDrawObject
        With dob
            .xwindow = xwindow
            .xstartpaper = xstart
            .zstartpaper = zCurveNull
            .DiagramTyp = enumDiagramTyp.eas2
            .AlignHorizontalText = enumAlignHorizontalText.eLeft
            .Zaxel(skalan.Skala, skalan.TicMax, skalan.LengdMax, xwindow * 1.03)
        End With
        drawObjects.Add(dob)


        'Skala X-axeln
        dob = Nothing
        dob = New clsDrawObject
        With dob
            .PixelPerPappersmm = Pixelmm
            .xwindow = xwindow
            .xstartpaper = xstart
            .zstartpaper = zCurveNull
            .Xaxel(xSkala, 30, 12, zwindow * 0.81, Nothing)
        End With
        drawObjects.Add(dob)

    End Sub

End Class

''' <summary>
''' Steel temperature model: the constructor sets defaults, then calc steps time forward and stores
''' whole-minute samples that the GetCoords methods read.
''' </summary>
Public Class clsFireSteel4251
    ''' <summary>
    ''' sigma goes into the Stefan-Boltzmann style radiative term in calc. hnetd and deltat are left
    ''' at zero.
    ''' </summary>
    Public Sub New()
        _ksh = 0.9
        _Am = 90
        _V = 1
        _raaa = 7850
        _em = 0.8
        _ef = 1
        _sigma = 5.67 * 10 ^ -8

        _fi = 1
        _alphac = 25
    End Sub
    Public Property ksh As Single
    Public Property Am As Single
    Public Property V As Single
    Public Property hnetd As Single
    Public Property deltat As Single
    Public Property raaa As Single
    Public Property em As Single
    Public Property ef As Single
    Public Property sigma As Single
    Public Property fi As Single
    Public Property alphac As Single
    Private m_calcList As List(Of sTDeltaGDeltaM)
    ''' <summary>
    ''' Section factor used by calc. V defaults to 1, so AmV equals Am (90) unless V is changed.
    ''' </summary>
    ReadOnly Property AmV As Single
        Get
            Return Am / V
        End Get
    End Property
    ''' <summary>
    ''' t is in seconds and is converted to minutes. Example: t = 60 gives 20 + 345 * log10(9) ≈
    ''' 349.2, and t = 0 gives 20, the same starting value as the steel.
    ''' </summary>
    Function calctetag(t As Single) As Single
        Return 20 + 345 * Math.Log10((8 * t / 60) + 1)
    End Function
    ''' <summary>
    ''' Explicit forward stepping: each increment uses only values from the start of the step. The
    ''' deltat parameter, not the property of the same name, sets the step. A sample is stored only
    ''' when t is a multiple of 60, so a step that does not divide 60 thins the samples out; with
    ''' deltat 7 the samples after 0 fall at 420 and 840.
    ''' </summary>
    Public Sub calc(tmax As Single, deltat As Single)
        m_calcList = New List(Of sTDeltaGDeltaM)
        Dim calccptp, calcdt As Single
        Dim tetag As Single = 20
        Dim phi As Single = 0
        Dim hnet As Single = 0
        Dim t As Single
        Dim tetam As Single = tetag
        With Me
            'g-kurvs ekvationer
            For t = 0 To tmax Step deltat
                tetag = .calctetag(t)
                ' Convective flux from the gas-to-steel difference, positive while the gas is
                ' hotter.
                phi = Me.alphac * (tetag - tetam)
                ' Radiative flux: both temperatures are shifted by 273 to kelvin before taking the
                ' fourth power.
                hnet = Me.fi * Me.em * Me.ef * Me.sigma * ((tetag + 273) ^ 4 - (tetam + 273) ^ 4)
                ' Specific heat as a cubic in the current steel temperature. At 20 it gives 425 +
                ' 15.46 - 0.676 + 0.018 ≈ 439.8.
                calccptp = 425 + 0.773 * tetam - 1.69 * 10 ^ -3 * tetam ^ 2 + 2.22 * 10 ^ -6 * tetam ^ 3
                calcdt = Me.ksh * Me.AmV / (calccptp * Me.raaa) * (phi + hnet) * deltat

                ' Recorded before tetam advances, so each sample pairs the gas and steel
                ' temperatures at the same t. t / 60 is stored as a whole minute.
                If t Mod 60 = 0 Then
                    m_calcList.Add(New sTDeltaGDeltaM(t / 60, tetag, tetam))
                End If

                tetam = tetam + calcdt

            Next

        End With
    End Sub

    ''' <summary>
    ''' Same stepping as calc, but with separate section factors for convection (AmVc) and radiation
    ''' (AmVr), no sampling, and no use of Am or V. The function's own name holds the running steel
    ''' temperature, starting at 20, and its final value is returned.
    ''' </summary>
    Function tetam(tmax As Single, deltat As Single, AmVc As Single, AmVr As Single)
        Dim calccptp, calcdt As Single
        Dim phic As Single = 0
        Dim phir As Single = 0
        tetam = 20
        Dim t As Single
        With Me
            'g-kurvs ekvationer
            For t = 0 To tmax Step deltat
                Dim tetag = calctetag(t)
                phic = alphac * (tetag - tetam)
                phir = fi * em * ef * sigma * ((tetag + 273) ^ 4 - (tetam + 273) ^ 4)
                calccptp = 425 + 0.773 * tetam - 1.69 * 10 ^ -3 * tetam ^ 2 + 2.22 * 10 ^ -6 * tetam ^ 3
                calcdt = Me.ksh / (calccptp * Me.raaa) * (AmVc * phic + AmVr * phir) * deltat


                tetam = tetam + calcdt
            Next

        End With

        Return tetam

    End Function

    ''' <summary>
    ''' One sample: the minute, the gas temperature and the steel temperature.
    ''' </summary>
    Structure sTDeltaGDeltaM

        Sub New(t As Integer, tetag As Single, tetam As Single)

            Me.t = t
            Me.tetag = tetag
            Me.tetam = tetam

        End Sub

        Public t As Integer
        Public tetag As Single
        Public tetam As Single
    End Structure

    ''' <summary>
    ''' Appends to the given lists. calc must have run first, because m_calcList is Nothing until
    ''' then and For Each over Nothing throws.
    ''' </summary>
    Public Sub GetCoordsTetaG(ByRef fx As List(Of Single), ByRef fy As List(Of Single))
        For Each g As sTDeltaGDeltaM In m_calcList
            fx.Add(g.t)
            fy.Add(g.tetag)
        Next
    End Sub

    Public Sub GetCoordsTetaM(ByRef fx As List(Of Single), ByRef fy As List(Of Single))
        For Each g As sTDeltaGDeltaM In m_calcList
            fx.Add(g.t)
            fy.Add(g.tetam)
        Next
    End Sub

    ''' <summary>
    ''' Each y value is ky_teta at the sampled steel temperature times 1000; for example, steel at
    ''' 500 gives 780.
    ''' </summary>
    Public Sub GetCoordsky_teta(ByRef fx As List(Of Single), ByRef fy As List(Of Single))
        For Each g As sTDeltaGDeltaM In m_calcList
            fx.Add(g.t)
            fy.Add(clsFireTabel.Instance.ky_teta(g.tetam) * 1000)
        Next
    End Sub

    ''' <summary>
    ''' Appends the steel series and then the gas series to the same lists. With 31 samples each
    ''' list ends up with 62 points, and the x values restart at 0 halfway through.
    ''' </summary>
    Public Sub GetCoordsTetaMAndG(ByRef fx As List(Of Single), ByRef fy As List(Of Single))
        GetCoordsTetaM(fx, fy)
        GetCoordsTetaG(fx, fy)
    End Sub


End Class

''' <summary>
''' Temperature table reached through the single Instance. Rows are stored in ascending Teta order,
''' and GetMinMaxRow depends on that order.
''' </summary>
Public Class clsFireTabel
    Public Structure sFireTabelRow
        Sub New(Teta As Single, ky_teta As Single, kp_teta As Single, kE_teta As Single)
            Me.Teta = Teta
            Me.ky_teta = ky_teta
            Me.kp_teta = kp_teta
            Me.kE_teta = kE_teta
        End Sub
        Public Teta As Single
        Public ky_teta As Single
        Public kp_teta As Single
        Public kE_teta As Single
    End Structure

    Private Shared m_Instance As clsFireTabel

    ''' <summary>
    ''' Created on first access and reused after that.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As clsFireTabel
        Get
            If m_Instance Is Nothing Then
                m_Instance = New clsFireTabel()
            End If
            Return m_Instance
        End Get
    End Property

    Private m_Tabel31 As List(Of sFireTabelRow)
    Private Sub New()
        m_Tabel31 = New List(Of sFireTabelRow)

        m_Tabel31.Add(New sFireTabelRow(Teta:=20, ky_teta:=1, kp_teta:=1, kE_teta:=1))
        m_Tabel31.Add(New sFireTabelRow(Teta:=100, ky_teta:=1, kp_teta:=1, kE_teta:=1))
        m_Tabel31.Add(New sFireTabelRow(Teta:=200, ky_teta:=1, kp_teta:=0.807, kE_teta:=0.9))
        m_Tabel31.Add(New sFireTabelRow(Teta:=300, ky_teta:=1, kp_teta:=0.613, kE_teta:=0.8))
        m_Tabel31.Add(New sFireTabelRow(Teta:=400, ky_teta:=1, kp_teta:=0.42, kE_teta:=0.7))
        m_Tabel31.Add(New sFireTabelRow(Teta:=500, ky_teta:=0.78, kp_teta:=0.36, kE_teta:=0.6))
        m_Tabel31.Add(New sFireTabelRow(Teta:=600, ky_teta:=0.47, kp_teta:=0.18, kE_teta:=0.31))
        m_Tabel31.Add(New sFireTabelRow(Teta:=700, ky_teta:=0.23, kp_teta:=0.075, kE_teta:=0.13))
        m_Tabel31.Add(New sFireTabelRow(Teta:=800, ky_teta:=0.11, kp_teta:=0.05, kE_teta:=0.09))
        m_Tabel31.Add(New sFireTabelRow(Teta:=900, ky_teta:=0.06, kp_teta:=0.0375, kE_teta:=0.0675))
        m_Tabel31.Add(New sFireTabelRow(Teta:=1000, ky_teta:=0.04, kp_teta:=0.025, kE_teta:=0.045))
        m_Tabel31.Add(New sFireTabelRow(Teta:=1100, ky_teta:=0.02, kp_teta:=0.0125, kE_teta:=0.0225))
        m_Tabel31.Add(New sFireTabelRow(Teta:=1200, ky_teta:=0, kp_teta:=0, kE_teta:=0))

    End Sub

    ''' <summary>
    ''' An exact Teta match returns the stored value. Otherwise the bracketing rows go to
    ''' caeMath.Interpolering; for example, 550 falls between the 500 row (0.78) and the 600 row
    ''' (0.47).
    ''' </summary>
    Function ky_teta(Tetaa As Single) As Single
        Dim idx = m_Tabel31.FindIndex(Function(x) x.Teta = Tetaa)
        If idx < 0 Then
            Dim min As New sFireTabelRow, max As New sFireTabelRow

            GetMinMaxRow(min, max, Tetaa)

            Return caeMath.Interpolering(min.Teta, min.ky_teta, max.Teta, max.ky_teta, Tetaa)

        Else
            Return m_Tabel31(idx).ky_teta
        End If

    End Function

    ''' <summary>
    ''' Same lookup as ky_teta, applied to the kp_teta column.
    ''' </summary>
    Function kp_teta(Tetaa As Single) As Single
        Dim idx = m_Tabel31.FindIndex(Function(x) x.Teta = Tetaa)
        If idx < 0 Then
            Dim min As New sFireTabelRow, max As New sFireTabelRow

            GetMinMaxRow(min, max, Tetaa)

            Return caeMath.Interpolering(min.Teta, min.kp_teta, max.Teta, max.kp_teta, Tetaa)

        Else
            Return m_Tabel31(idx).kp_teta
        End If

    End Function

    ''' <summary>
    ''' Same lookup as ky_teta, applied to the kE_teta column.
    ''' </summary>
    Function kE_teta(Tetaa As Single) As Single
        Dim idx = m_Tabel31.FindIndex(Function(x) x.Teta = Tetaa)
        If idx < 0 Then
            Dim min As New sFireTabelRow, max As New sFireTabelRow

            GetMinMaxRow(min, max, Tetaa)

            Return caeMath.Interpolering(min.Teta, min.kE_teta, max.Teta, max.kE_teta, Tetaa)

        Else
            Return m_Tabel31(idx).kE_teta
        End If

    End Function


    ''' <summary>
    ''' Walks the rows in order: min ends as the last row below Tetaa and max as the first row above
    ''' it. Outside 20 to 1200, one side keeps the zero-filled row the caller passed in; for
    ''' example, 10 leaves min all zeros and sets max to the 20 row. Exact matches never reach this
    ''' method.
    ''' </summary>
    Private Sub GetMinMaxRow(ByRef min As sFireTabelRow, ByRef max As sFireTabelRow, Tetaa As Single)
        For Each Row In m_Tabel31
            If Tetaa > Row.Teta Then
                min = Row
            ElseIf Tetaa < Row.Teta Then
                max = Row
                Exit For
            End If
        Next

    End Sub

End Class
