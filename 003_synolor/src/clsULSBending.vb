' Designs bending reinforcement at ultimate limit state for each section of each line and turns
' the stored results into reinforcement-amount curves along the member. Calc reads design moments
' from Force, runs DimConcreteULS.SingleReinforced once per geometry envelope and writes the top
' and bottom areas and depths into AsCalc. The public AlCurve methods pair those stored amounts
' with positions built by the private AlCurve, which shifts each section's position by the
' distance from AlSnitt. Calc therefore has to run before any curve is requested.
Imports System.Math
Public Class clsULSBending
    Public AsCalc As clsAsCalc
    Public Force As clsSectionForce_bas
    Private DimConcreteULS As clsSectionConcreteULS
    Private ePathType As enumPathType

    Sub New(ByVal PathType As enumPathType, ByRef DimConcreteULS As clsSectionConcreteULS)
        Force = New clsSectionForce_bas(clsSectionForce_bas.enumType.ULSBending)
        ePathType = PathType
        Me.DimConcreteULS = DimConcreteULS
        AsCalc = New clsAsCalc(ePathType, DimConcreteULS.AsTop, DimConcreteULS.AsBottom)
    End Sub
    Public Sub clear()
        Force.Clear()
        AsCalc.Clear()
    End Sub
    ''' <summary>
    ''' Each section is designed twice, first with the min-envelope geometry and then with the
    ''' max-envelope geometry. Both results go to the same line and section slot of AsCalc with the
    ''' "SMAX" command, each followed by a "SAVE" of its status code. AsCalc is cleared first so
    ''' results from an earlier run cannot mix in.
    ''' </summary>
    Public Sub Calc()
        Dim MxuEd As Single, MxlEd As Single
        Dim MyuEd As Single, MylEd As Single
        Dim NEdu As Single, NEdl As Single
        Dim SnittStatusCode As enumRebarStatusCode
        Dim SnittMatt As typeSectionGeometry
        Call AsCalc.Clear()

        For lLinje As Integer = 0 To clsLines.Count - 1
            For iSnitt As Integer = 0 To basCyraDex.cyraDex.Construction.Geometry.path.Count(lLinje) - 1

                With DimConcreteULS
                    Call Force.GetDimMd(lLinje, iSnitt, MxuEd, MxlEd, MyuEd, MylEd, NEdu, NEdl)
                    Call basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(lLinje, iSnitt, enumEnvelope.min, SnittMatt)
                    ' matt is set before SingleReinforced so that the section object and the
                    ' explicit h and en arguments describe the same cross-section.
                    .matt = SnittMatt

                    SnittStatusCode = .SingleReinforced(MxuEd, MxlEd, SnittMatt.h, SnittMatt.en)

                    ' AsTop and AsBottom are read right after SingleReinforced, so this call has
                    ' to stay before the second pass or the first pass's result is never stored.
                    Call AsCalc.DataAccess(lLinje, iSnitt, .AsTop.d, .AsTop.Area, .AsBottom.d, .AsBottom.Area, "SMAX")
                    Call AsCalc.Errmsg(lLinje, iSnitt, SnittStatusCode, "SAVE")

                    Call basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(lLinje, iSnitt, enumEnvelope.max, SnittMatt)
                    .matt = SnittMatt

                    SnittStatusCode = .SingleReinforced(MylEd, NEdu, SnittMatt.h, SnittMatt.en)

                    Call AsCalc.DataAccess(lLinje, iSnitt, .AsTop.d, .AsTop.Area, .AsBottom.d, .AsBottom.Area, "SMAX")
                    Call AsCalc.Errmsg(lLinje, iSnitt, SnittStatusCode, "SAVE")

                End With
            Next
        Next
    End Sub
    ''' <summary>
    ''' Appends to scrd and amount without clearing them: one position per curve point of a single
    ''' line, spanning 0 to the current reinforcement length, with the AsCalc amount for that
    ''' point's section. Min-envelope amounts are negated, so they come out with the opposite sign
    ''' to max-envelope ones.
    ''' </summary>
    Public Sub AlCurve(e As enumEnvelope, ByRef line As Integer, ByRef scrd As List(Of Single), ByRef amount As List(Of Single))
        Dim sortList As List(Of structAlCurve) = AlCurve(New List(Of Integer) From {line}, e, 0, basCyraDex.cyraDex.Construction.CurrentReinforcment.Lengd)

        For Each value In sortList
            scrd.Add(value.scrd)
            If e = enumEnvelope.min Then
                amount.Add(-AsCalc.Amountmm2(e, line, value.section))
            Else
                amount.Add(AsCalc.Amountmm2(e, line, value.section))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Works like the single-line overload, but amounts come from the whole list of lines,
    ''' optionally averaged with bAverage. Positions and sections still come from Lines(0) only.
    ''' </summary>
    Public Sub AlCurve(e As enumEnvelope, ByRef lines As List(Of Integer), ByRef scrd As List(Of Single), ByRef amount As List(Of Single), Optional bAverage As Boolean = False)
        Dim list As List(Of structAlCurve) = AlCurve(lines, e, 0, basCyraDex.cyraDex.Construction.CurrentReinforcment.Lengd)

        For Each value In list
            scrd.Add(value.scrd)
            If e = enumEnvelope.min Then
                amount.Add(-AsCalc.Amountmm2(e, lines, value.section, bAverage))
            Else
                amount.Add(AsCalc.Amountmm2(e, lines, value.section, bAverage))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Merges the curve already held in scrd and amount with the ULS curve. At each ULS point the
    ''' incoming curve is interpolated linearly, the larger value is kept, and scrd and amount are
    ''' then replaced by the merged points. Amounts are not negated here.
    ''' </summary>
    Public Sub AlCurveULSandSLSmm2(e As enumEnvelope, ByRef lines As List(Of Integer), ByRef scrd As List(Of Single), ByRef amount As List(Of Single), Optional bAverage As Boolean = False)
        Dim aIntp As Single, sortList As New List(Of structAlCurve)
        Dim list As List(Of structAlCurve) = AlCurve(lines, e, 0, basCyraDex.cyraDex.Construction.CurrentReinforcment.Lengd)
        Dim curl As structAlCurve

        For h As Integer = 0 To list.Count - 1
            curl = list(h)
            aIntp = 0
            For l As Integer = 0 To scrd.Count - 2
                ' A point may lie inside an interval or on one of its ends; intervals of zero
                ' width are skipped.
                If scrd(l) < scrd(l + 1) And scrd(l) <= curl.scrd And scrd(l + 1) >= curl.scrd Then
                    ' Example: with scrd {0, 2} and amount {100, 300}, a point at 1.5 gives a
                    ' slope of 100 and aIntp = 100 × 1.5 + 100 = 250. A point outside the incoming
                    ' range, or an incoming curve with fewer than two points, leaves aIntp at 0.
                    aIntp = (amount(l + 1) - amount(l)) / (scrd(l + 1) - scrd(l))
                    aIntp = aIntp * (curl.scrd - scrd(l)) + amount(l)
                    Exit For
                End If
            Next
            ' CInt rounds to the nearest whole number, with halves going to even. Because aIntp is
            ' never below 0 when nothing matches, a negative ULS amount becomes 0.
            curl.amount = CInt(Max(aIntp, AsCalc.Amountmm2(e, lines, curl.section, bAverage)))
            list(h) = curl
        Next

        ' The lists are cleared only after the loop, because the loop still reads them as the
        ' incoming curve.
        scrd.Clear()
        amount.Clear()
        For Each value In list
            scrd.Add(value.scrd)
            amount.Add(CSng(value.amount))
        Next
    End Sub
    Private Structure structAlCurve
        Public scrd As Single
        Public section As Integer
        Public amount As Integer
    End Structure
    Private Function Compare(a As structAlCurve, b As structAlCurve) As Integer
        If a.scrd = b.scrd Then
            Return 0
        Else
            If a.scrd > b.scrd Then
                Return 1
            Else
                Return -1
            End If
        End If
    End Function
    ''' <summary>
    ''' Builds curve points from the sections of Lines(0). Each clsAlcurve holds the moments and
    ''' positions of one section and its two neighbours, with a moment of 0 assumed at fxmin before
    ''' the first section and at fxmax after the last. Where the slope sign changes between
    ''' consecutive entries, an unshifted turning point is added at the earlier entry's position.
    ''' Positions are clamped to the range fxmin to fxmax and keep insertion order.
    ''' </summary>
    Private Function AlCurve(ByRef Lines As List(Of Integer), e As enumEnvelope, ByRef fxmin As Single, ByRef fxmax As Single) As List(Of structAlCurve)
        Dim Mdm As Single, Mdl As Single, Mdu As Single, xm As Single
        Dim xl As Single, xr As Single
        Dim j As Integer, nCount As Integer
        Dim HasSupport As Boolean = False, list As New List(Of structAlCurve)
        Dim alCurveList As New List(Of clsAlcurve)

        ' Support flags from the path are used only for the min envelope, and only when the line
        ' has at least one support section.
        If e = enumEnvelope.min Then
            For j = 0 To basCyraDex.cyraDex.Construction.Geometry.path.Count(Lines(0)) - 1
                HasSupport = basCyraDex.cyraDex.Construction.Geometry.path.isSupport(Lines(0), j) Or HasSupport
            Next
        End If
        ' eEnvelope is Shared, so it must be set before x() is evaluated, and it applies to every
        ' clsAlcurve.
        clsULSBending.clsAlcurve.eEnvelope = e
        xl = fxmin
        Mdl = 0
        Mdm = Force.MEd(Lines, 0, e)
        xm = basCyraDex.cyraDex.Construction.Geometry.path.GetScrd(Lines(0), 0)

        nCount = basCyraDex.cyraDex.Construction.Geometry.path.Count(Lines(0))
        For j = 0 To nCount - 1
            If j <> nCount - 1 Then
                Mdu = Force.MEd(Lines, j + 1, e)
                xr = basCyraDex.cyraDex.Construction.Geometry.path.GetScrd(Lines(0), j + 1)
            Else
                xr = fxmax
                Mdu = 0
            End If
            Dim xx As Single = AlSnitt(Lines(0), j)
            If HasSupport Then
                Dim bSupport As Boolean = basCyraDex.cyraDex.Construction.Geometry.path.isSupport(Lines(0), j)
                alCurveList.Add(New clsAlcurve(j, Mdl, Mdm, Mdu, xl, xm, xr, xx, bSupport))
            Else
                alCurveList.Add(New clsAlcurve(j, Mdl, Mdm, Mdu, xl, xm, xr, xx))
            End If

            ' Slides the three-point window one section along.
            xl = xm
            Mdl = Mdm
            xm = xr
            Mdm = Mdu
        Next

        nCount = alCurveList.Count
        Dim Curve As New List(Of clsAlcurve)
        For j = 0 To nCount - 2
            Curve.Add(alCurveList(j))
            If Sign(alCurveList(j).k) <> Sign(alCurveList(j + 1).k) Then
                Curve.Add(New clsAlcurve(j, alCurveList(j).xm))
            End If
        Next
        For Each value In Curve
            Dim tmp As New structAlCurve
            tmp.scrd = Max(Min(value.x, fxmax), fxmin)
            tmp.section = value.Section
            list.Add(tmp)
        Next
        Return list
    End Function
    Public Function valid() As Boolean
        valid = Force.Valid
    End Function
    Private Class clsAlcurve
        Friend Shared eEnvelope As enumEnvelope
        Friend Section As Integer
        Friend Mdl As Single, Mdm As Single, Mdr As Single
        Friend xl As Single, xm As Single, xr As Single
        Friend al As Single
        Friend maxmin As Boolean
        Friend bSupport As Boolean
        Private m_k As Single
        Public Sub New(Section As Integer, Mdl As Single, Mdm As Single, Mdr As Single, xl As Single, xm As Single, xr As Single, al As Single)
            Me.Section = Section
            Me.Mdl = Mdl
            Me.Mdm = Mdm
            Me.Mdr = Mdr
            Me.xl = xl
            Me.xm = xm
            Me.xr = xr
            Me.al = al
            setk()
            ' Without an explicit flag, a left neighbour at the same position (within 0.001) marks
            ' the section as a support.
            bSupport = Math.Abs(xm - xl) < 0.001
        End Sub
        ''' <summary>
        ''' Turning-point entry: with k = 0 and al = 0, x() returns xm unshifted.
        ''' </summary>
        Public Sub New(Section As Integer, xm As Single)
            Me.Section = Section
            Me.xm = xm
            m_k = 0.0!
        End Sub
        Public Sub New(Section As Integer, Mdl As Single, Mdm As Single, Mdr As Single, xl As Single, xm As Single, xr As Single, al As Single, bSupport As Boolean)
            Me.Section = Section
            Me.Mdl = Mdl
            Me.Mdm = Mdm
            Me.Mdr = Mdr
            Me.xl = xl
            Me.xm = xm
            Me.xr = xr
            Me.al = al
            setk()
            Me.bSupport = bSupport
        End Sub
        ''' <summary>
        ''' k is the mean of the left and right secant slopes; when one interval is shorter than
        ''' 0.001, only the other slope is used. Example: (0,0), (1,10), (2,30) gives (10 + 20) / 2
        ''' = 15.
        ''' </summary>
        Private Sub setk()
            If Math.Abs(xm - xl) > 0.001 And Math.Abs(xr - xm) > 0.001 Then
                m_k = ((Mdm - Mdl) / (xm - xl) + (Mdr - Mdm) / (xr - xm)) / 2
            ElseIf Math.Abs(xm - xl) > 0.001 Then
                m_k = (Mdm - Mdl) / (xm - xl)
            Else
                m_k = (Mdr - Mdm) / (xr - xm)
            End If
        End Sub
        Public Property k As Single
            Set(value As Single)
                m_k = value
            End Set
            Get
                Return m_k
            End Get
        End Property
        Public Property support As Boolean
            Set(value As Boolean)
                bSupport = value
            End Set
            Get
                Return bSupport
            End Get
        End Property
        ''' <summary>
        ''' Shifts xm by al towards rising moment for the min envelope and away from it for the max
        ''' envelope. Example: xm 1.0, al 0.3, k 15 gives 1.3 for min and 0.7 for max.
        ''' </summary>
        Public Function x() As Single
            If eEnvelope = enumEnvelope.min Then
                Return xm + System.Math.Sign(m_k) * al
            Else
                Return xm - System.Math.Sign(m_k) * al
            End If
        End Function
    End Class
    ''' <summary>
    ''' When omKrafteriArmeringsriktn is set, the shift comes from alcdb using values read from the
    ''' construction's shear buffer. Otherwise it is 0 and curve points stay at their sections.
    ''' </summary>
    Public Function AlSnitt(ByRef Line As Integer, ByRef Section As Integer) As Single
        Dim fas As Single, xu As Single, xo As Single
        If basCyraDex.cyraDex.Construction.omKrafteriArmeringsriktn.Value Then
            Call basCyraDex.cyraDex.Construction.ShearBuffer.Load(Line, Section, fas, xu, xo)

            Return DimConcreteULS.alcdb(xu, xo, fas)
        Else
            Return 0
        End If
    End Function
End Class
