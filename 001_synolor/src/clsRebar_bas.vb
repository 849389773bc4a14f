''' <summary>
''' Holds the data common to a reinforcement type: diameter, area, depth and design strengths.
''' Setting Desc maps the grade name to enumRebarType by its position in RebarList and runs Table.
''' Table sets fyk and divides it by the partial factor for the design situation to give fyd.
''' DeltaFst gives a fatigue stress range, which clsStirrup scales for bent bars.
''' </summary>
Public Class clsRebar_bas
    Public id As Integer
    Public fi As Single
    Public Area As Single
    Public eRebarStatusCode As enumRebarStatusCode
    ''' <summary>
    ''' Design yield strength in MPa; 435 until Table runs.
    ''' </summary>
    Public fyd As Single = 435.0!
    Public fyk As Single 'Karakteristisk sträckgräns
    Public d As Single

    Public Es As Single = 200000.0!
    Private ReadOnly Lista As List(Of String)
    ''' <summary>
    ''' Order must match enumRebarType, because Desc converts a list index into that enum.
    ''' </summary>
    Public Shared ReadOnly RebarList() As String = {"B500B", "K500", "K500AB-W", "K500C-T", "K600B-T", "Ks40", "Ks40S", "Ks50", "Ks60", "KS600S", "KS600ST", "Ks60S", "NK500AB-W", "NPS500", "NS500", "S420a", "Ss260s"}
    Private Designsituation As New clsDesignsituation


    Private Const m2mm2 As Double = 1000000.0

    Protected RebarType As enumRebarType
    Private meSectionSide As enumSectionSide

    Public Sub New()
        Lista = New List(Of String)(RebarList)
    End Sub
    '
    ' Summary:
    '     Refererar armeringstypens resp. betongstålets European Material Number, oftast
    '     en textbeskrivning av stålet. Möjliggör spridning av teknisk information samtidigt
    '     som förväxlingar och felaktig val enklare undviks. Se även
    '     RebarStandardAttribute
    Protected mDesc As String
    Public Property Desc As String
        Get
            Return mDesc
        End Get
        Set(value As String)
            mDesc = value
            ' A name not in the list gives index −1. fi must be set before Desc, because Table
            ' reads it for the KS40 and KS60 grades.
            RebarType = CType(Lista.FindIndex(Function(x) (x = mDesc)), enumRebarType)
            Table()
        End Set
    End Property

    ''' <summary>
    ''' Area is kept in m², so 804 mm² is stored as 0.000804.
    ''' </summary>
    Public Property Areamm2 As Single
        Get
            Return Area * m2mm2
        End Get
        Set(value As Single)
            Area = value / m2mm2
        End Set
    End Property

    Public Sub Table()

        ' A type with no case here keeps the previous fyk, while fyd is still recomputed from it.
        Select Case RebarType
            Case enumRebarType.B500B, enumRebarType.K500, enumRebarType.K500AB_W, enumRebarType.K500C_T
                fyk = 500.0!
            Case enumRebarType.K600B_T
                fyk = 600.0!
            Case enumRebarType.KS40, enumRebarType.KS40S
                ' Rounding to whole millimetres keeps 16 mm bars in the smaller-diameter band.
                If Math.Round(fi, 3) > 0.016 Then
                    fyk = 390.0!
                Else
                    fyk = 410.0!
                End If

            Case enumRebarType.K50
                fyk = 500.0!
            Case enumRebarType.KS60, enumRebarType.KS60S
                If Math.Round(fi, 3) > 0.016 Then
                    fyk = 590.0!
                Else
                    fyk = 620.0!
                End If

            Case enumRebarType.KS600S, enumRebarType.KS600ST
                fyk = 600.0!
            Case enumRebarType.NK500AB_W
                fyk = 500.0!
            Case enumRebarType.NS500, enumRebarType.NPS500
                fyk = 500.0!
            Case enumRebarType.S420a
                fyk = 420.0!
            Case enumRebarType.SS260s
                fyk = 260.0!
        End Select
        Dim Gammas As Single
        Select Case Designsituation.Value
            Case enumDesignsituation.SLS
                Gammas = 1
            Case enumDesignsituation.Accidental
                Gammas = 1
            Case Else
                Gammas = 1.15
        End Select

        ' Example: fyk 500 with γs 1.15 gives fyd ≈ 434.8 MPa; SLS and accidental situations use
        ' 1.0, so there fyd equals fyk.
        fyd = fyk / Gammas

    End Sub

    ''' <summary>
    ''' Two-slope log line through 162.5 MPa at 1e6 cycles, with slope 1/5 below and 1/9 above,
    ''' capped at 500 and divided by 1.15. Example: 1e5 cycles give 162.5·10^0.2 ≈ 257.5, then ≈ 224
    ''' MPa; 1e7 cycles give ≈ 125.8, then ≈ 109 MPa.
    ''' </summary>
    Function DeltaFst(ByRef fSpanCykler As Single) As Single

        Dim res As Single
        Dim fNCykler As Single = 1000000
        Dim fk As Single = 1 / 5
        Dim fm As Single = 1 / 9


        If fSpanCykler < fNCykler Then
            'För fSpanCykler > 1E6 gäller linjen fktig.= 1/9 log fSpanCykler - 6 
            res = 10 ^ (Math.Log10(162.5) + fk * (Math.Log10(fNCykler) - Math.Log10(fSpanCykler)))
            'SX 162.5 = Linjens km4 skärningspunkt vid fSpanCykler=1E6
        Else
            res = 10 ^ (Math.Log10(162.5) - fm * (Math.Log10(fSpanCykler) - Math.Log10(fNCykler)))
        End If

        DeltaFst = Math.Min(res, 500) / 1.15
    End Function

    Public Function Kappa1() As Single
        Select Case RebarType
            Case enumRebarType.NPS500
                Kappa1 = 1.2
            Case enumRebarType.NS500, enumRebarType.SS260s
                Kappa1 = 1.6
            Case Else
                Kappa1 = 0.8
        End Select
    End Function

    Public Shared Function RebarStatusCode(ByVal e As enumRebarStatusCode) As String
        Select Case e
            Case enumRebarStatusCode.ColumnInstable : Return "Pelaren instabil"
            Case enumRebarStatusCode.InternalError : Return "Internt beräkningsfel"
            Case enumRebarStatusCode.SectionError : Return "Tvärsnittets utformning felaktigt"
            Case enumRebarStatusCode.ToManyLayers : Return "För många lager armering"
            Case Else : Return "Ok"
        End Select

    End Function


End Class
