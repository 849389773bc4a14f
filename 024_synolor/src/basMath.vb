' Shared numeric helpers for the calculation and drawing code: unit-conversion factors, array
' shifting and reversing, linear interpolation, circle and arc point generation, odd/even
' rounding, degree-based trigonometry and a line-intersection routine. basMath and basMathVinklar
' keep no state. clsTrnKrd is the only stateful type, and it holds a rotation matrix that TrnMat
' or TrnMatGrad must fill before any of its transform methods is called.
Option Strict On
Option Explicit On
Imports Microsoft.VisualBasic.Constants
Public Module basMath
    'Gamla funktioner
    Public Const Convertmm4tom4 As Single = CSng(10 ^ -12) 'Dm²
    Public Const Convertmm3tom3 As Single = CSng(10 ^ -9) 'Dm³
    Public Const Convertm4tomm4 As Single = CSng(10 ^ 12) 'Dm²
    Public Const Convertm3tomm3 As Single = CSng(10 ^ 9) 'Dm³
    Public Const Convertmm2tom2 As Single = CSng(10 ^ -6)     'Dm²
    Public Const Convertm2tomm2 As Single = CSng(10 ^ 6)
    Public Const Convertmm6tom6 As Single = CSng(10 ^ -18)
    Public Const Convertmmtom As Single = CSng(10 ^ -3)          'Dm
    Public Const Convertmtomm As Single = CSng(10 ^ 3)           'Dm
    'Nya defenitioner fortsätter här.
    Public Const ConvertkNtoMN As Single = CSng(10 ^ -3) 'kN till MN
    'Pixels med Windows konstanter -- samma som massor av andra program.
    Public Const PointsPermm As Single = CSng(72 / 25.4)
    'Metaller.
    'Stål
    Public Const DensitetStal As Short = 7858 '[kg/m³]

#Region "Arrayer och ber"
    ''' <summary>
    ''' Shifts every element one place toward index 0 and drops the first one. The last slot keeps
    ''' its old value, so {1,2,3} becomes {2,3,3}. An empty or one-element array is left as it is.
    ''' </summary>
    Public Sub packArray(ByRef array As Single())
        Dim i As Integer
        For i = 0 To array.Length - 2
            array(i) = array(i + 1) 'Packa pekarna.
        Next i
    End Sub
    Public Sub packArray(ByRef array As Integer())
        Dim i As Integer
        For i = 0 To array.Length - 2
            array(i) = array(i + 1) 'Packa pekarna.
        Next i
    End Sub
#End Region

    ''' <summary>
    ''' Linear interpolation through (x1,y1) and (x2,y2), or extrapolation outside that range. With
    ''' (0,0), (10,5) and x=4 the result is 2. When x1 and x2 are closer than 1e-10, y1 is returned
    ''' instead of dividing by almost zero.
    ''' </summary>
    Public Function YIntp(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal x As Single) As Single
        Const Epsilon = 0.0000000001
        If Math.Abs(x2 - x1) < Epsilon Then
            YIntp = y1
        Else
            YIntp = y1 + (y2 - y1) / (x2 - x1) * (x - x1)
        End If
    End Function


    Public Function Max(ByVal a As Single, ByVal b As Single) As Single
        If a > b Then Max = a Else Max = b
    End Function
    Public Function Min(ByVal a As Single, ByVal b As Single) As Single
        If a < b Then Min = a Else Min = b
    End Function
    ''' <summary>
    ''' Fills a closed circle around the origin, with row 0 holding x and row 1 holding z, in
    ''' 10-degree steps from 0 to 360 inclusive. That gives 37 points, the last repeating the first,
    ''' so Geom needs column indices 0 to 36. iAntalkrd returns the point count (37), not the last
    ''' index.
    ''' </summary>
    Public Sub GenCirkelGeom(ByVal radie As Single, ByRef Geom(,) As Single, ByRef iAntalkrd As Integer)
        Dim vinkel As Single
        iAntalkrd = -1
        vinkel = 0
        Do
            iAntalkrd = iAntalkrd + 1
            Geom(0, iAntalkrd) = CSng(Math.Cos(vinkel * Math.PI / 180)) * radie
            Geom(1, iAntalkrd) = CSng(Math.Sin(vinkel * Math.PI / 180)) * radie
            vinkel = vinkel + 10
        Loop Until vinkel > 360
        iAntalkrd = iAntalkrd + 1
    End Sub
    ''' <summary>
    ''' Works like GenCirkelGeom for the arc from GradBeg to GradEnd, writing into separate arrays.
    ''' The end angle is reached only when the span is a multiple of 10: 0 to 45 yields 0..40, which
    ''' is five points. If GradEnd is below GradBeg, iAntalkrd comes back 0.
    ''' </summary>
    Public Sub GenCirkelBageXY(ByVal radie As Single, ByVal GradBeg As Single, ByVal GradEnd As Single, ByRef x() As Single, ByRef y() As Single, ByRef iAntalkrd As Integer)
        Dim vinkel As Single
        iAntalkrd = -1
        For vinkel = GradBeg To GradEnd Step 10
            iAntalkrd = iAntalkrd + 1
            x(iAntalkrd) = CSng(Math.Cos(vinkel * Math.PI / 180)) * radie
            y(iAntalkrd) = CSng(Math.Sin(vinkel * Math.PI / 180)) * radie
        Next vinkel
        iAntalkrd = iAntalkrd + 1
    End Sub
    ''' <summary>
    ''' Rounds with a 0.51 threshold: 2.5 gives Int(2.99) = 2 and 2.51 gives 3. Int floors, so -2.6
    ''' gives Int(-2.11) = -3.
    ''' </summary>
    Public Function nint(ByVal s As Single) As Integer
        nint = CInt(Int(s + 0.49))
    End Function
    ''' <summary>
    ''' Floors s and adds one to an even result. So 4.7 gives 5, 5.3 stays 5, and -1.5 floors to -2
    ''' and gives -1. The And 1 test also works for negatives.
    ''' </summary>
    Public Function NarmastUddaTal(ByVal s As Single) As Integer
        NarmastUddaTal = CInt(Int(s))
        If CBool(NarmastUddaTal And 1) = False Then
            NarmastUddaTal = NarmastUddaTal + 1
        End If
    End Function
    ''' <summary>
    ''' Mirrors NarmastUddaTal: 5.3 floors to 5, which is odd, so the result is 6; 4.7 gives 4.
    ''' </summary>
    Public Function NarmastJamnaTal(ByVal s As Single) As Integer
        NarmastJamnaTal = CInt(Int(s))
        If CBool(NarmastJamnaTal And 1) Then
            NarmastJamnaTal = NarmastJamnaTal + 1
        End If
    End Function
    ''' <summary>
    ''' arccot and acot both return degrees between 0 and 180 but give different results. arccot is
    ''' 90 minus atan, while acot is atan plus 90, since 2*Atan(1) is π/2. For s = 1, arccot gives
    ''' 45 and acot gives 135, and acot(s) always equals 180 - arccot(s).
    ''' </summary>
    Public Function arccot(ByVal s As Single) As Single
        arccot = CSng((Math.PI / 2 - Math.Atan(CDbl(s))) * 180 / Math.PI)
    End Function
    Public Function acot(ByVal s As Single) As Single
        acot = CSng((Math.Atan(CDbl(s)) + 2 * Math.Atan(1)) * 180 / Math.PI)
    End Function
    ''' <summary>
    ''' cot takes degrees and cotrad takes radians. At 0 the tangent is 0, so the Double division
    ''' yields Infinity instead of throwing.
    ''' </summary>
    Public Function cot(ByVal grad As Single) As Single
        cot = CSng(1 / Math.Tan(grad * Math.PI / 180))
    End Function
    Public Function cotrad(ByVal rad As Single) As Single
        cotrad = CSng(1 / Math.Tan(CDbl(rad)))
    End Function
    ''' <summary>
    ''' Intersects the infinite lines through the two point pairs using slope-intercept form,
    ''' handling vertical lines (equal x, compared exactly) separately. ret ends as "Y" with the
    ''' point in xRet/zRet, or "N" for parallel, coincident or both-vertical lines. Example:
    ''' (0,0)-(2,2) and (0,2)-(2,0) give slopes 1 and -1 and intercepts 0 and 2, so the result is
    ''' x=1, z=1.
    ''' </summary>
    Public Sub Skar(ByVal x1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal z2 As Single, _
                    ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, _
                    ByRef xRet As Single, ByRef zRet As Single, ByRef ret As String)
        'Beräkna en eventuell skärning mellan de båda linjerna (x3,y3)-(x4,y4) och (x1,y1) - (x2,y2)
        Dim fk1!, fk2!, m1!, m2!

        ret = "Y"
        xRet = 0
        zRet = 0

        ' The intermediate codes "1" and "2" record which line is vertical. Its x is fixed, and
        ' the other line's equation supplies z further down.
        If x1 = x2 Then
            xRet = x1
            ret = "1"
        Else
            fk1 = (z2 - z1) / (x2 - x1)
            m1 = z1 - fk1 * x1
        End If

        If X3 = X4 Then
            If ret = "1" Then
                ret = "N"
            Else
                ret = "2"
                xRet = X3
            End If
        Else
            fk2 = (Z4 - Z3) / (X4 - X3)
            m2 = Z3 - fk2 * X3
        End If

        ' Equal slopes mean the lines are parallel or coincident; without this test the x formula
        ' would divide by zero.
        If ret = "Y" And fk1 = fk2 Then ret = "N"

        If ret = "1" Then
            zRet = fk2 * xRet + m2
            ret = "Y"
        ElseIf ret = "2" Then
            zRet = fk1 * xRet + m1
            ret = "Y"
        ElseIf ret = "Y" Then
            xRet = (m2 - m1) / (fk1 - fk2)
            zRet = fk1 * xRet + m1
        End If
    End Sub
    ''' <summary>
    ''' Left-pads the formatted number with spaces to the length of the format string so that
    ''' columns line up. 12.34 formatted with "###0.0" gives "12.3" plus two leading spaces. Longer
    ''' results are neither padded nor cut, and the current culture applies.
    ''' </summary>
    Public Function Tal2RitningsText(ByVal ftal As Single, ByVal szFormatString As String) As String
        Dim szRad As String
        szRad = ftal.ToString(szFormatString)
        Tal2RitningsText = Space(Math.Max(0, Len(szFormatString) - Len(szRad))) & szRad
    End Function

    Public Function pi() As Single
        pi = CSng(Math.PI)
    End Function

    Public Function b2Int(ByVal b As Boolean) As Short
        If b = True Then
            b2Int = 1
        Else
            b2Int = 0
        End If
    End Function

    Public Function radians(ByVal grad As Single) As Single
        radians = CSng(Math.PI / 180 * grad)
    End Function

End Module
Module basMathVinklar
    Public Function Grd2Rad(ByRef fAlhpa As Single) As Single
        Grd2Rad = CSng(fAlhpa * Math.PI / 180)
    End Function

    Public Function Rad2Grd(ByRef fAlhpa As Single) As Single
        Rad2Grd = CSng(fAlhpa / Math.PI * 180)
    End Function

    ''' <summary>
    ''' Returns exactly 0 within one degree of 90 or 270, so 89.5 gives 0 instead of about 0.0087.
    ''' </summary>
    Public Function COTgrd(ByRef fAlhpa As Single) As Single
        If Math.Abs(fAlhpa - 90) < 1 Or Math.Abs(fAlhpa - 270) < 1 Then
            COTgrd = 0
        Else
            COTgrd = CSng(1 / Math.Tan(Grd2Rad(fAlhpa)))
        End If
    End Function

    ''' <summary>
    ''' Returns degrees between -90 and 90, and a negative input gives a negative angle, unlike
    ''' acot. For 0, the Single division gives Infinity and the result is 90.
    ''' </summary>
    Public Function ACOTgrd(ByRef fTal As Single) As Single
        ACOTgrd = CSng(Math.Atan(1 / fTal) * 180 / Math.PI)
    End Function

    ''' <summary>
    ''' Reverses the 1-based positions 1..Antal and leaves index 0 alone. CInt rounds halves to
    ''' even, so Antal=3 runs i up to 2. The middle element is then swapped with itself, which
    ''' changes nothing.
    ''' </summary>
    Public Sub SwitchTal(ByRef Vektor() As Single, ByRef Antal As Integer)
        Dim i As Integer
        Dim t As Single
        For i = 1 To CInt(Antal / 2)
            t = Vektor(i)
            Vektor(i) = Vektor(Antal + 1 - i)
            Vektor(Antal + 1 - i) = t
        Next i
    End Sub
    ''' <summary>
    ''' Re-measures the coordinates from the last point and then reverses them, so ascending values
    ''' stay ascending: 0,2,5 becomes 5,3,0 and then 0,3,5. x(Antal) is rewritten last, so every
    ''' earlier step still reads its original value.
    ''' </summary>
    Public Sub Switchxkrd(ByRef x() As Single, ByRef Antal As Integer)
        Dim i As Integer
        For i = 1 To Antal
            x(i) = x(Antal) - x(i)
        Next i
        SwitchTal(x, Antal)
    End Sub
End Module
''' <summary>
''' 2D rotation between global and local x-z axes, using indices 1 to 3 of m_TM. The matrix starts
''' at all zeros until TrnMat runs.
''' </summary>
Public Class clsTrnKrd
    Private m_TM(3, 3) As Double 'Transformationsmatrisen
    Public Sub TrnMatGrad(ByVal grad As Single)
        Dim rad As Double
        rad = grad * Math.PI / 180
        TrnMat(CSng(Math.Cos(rad)), CSng(Math.Sin(rad)))
    End Sub

    ''' <summary>
    ''' Normalises (dx, dz) so the matrix is a pure rotation for any vector length; (3,4) gives cos
    ''' 0.6 and sin 0.8. A zero vector makes hyp 0 and fills the entries with NaN.
    ''' </summary>
    Public Sub TrnMat(ByVal dx As Single, ByVal dz As Single)
        Dim n%, m%
        Dim hyp As Double
        hyp = Math.Sqrt(dx * dx + dz * dz)
        For n = 1 To 3
            For m = 1 To 3
                m_TM(m, n) = 0
            Next
        Next

        m_TM(1, 1) = dx / hyp
        m_TM(2, 2) = m_TM(1, 1)
        m_TM(1, 2) = dz / hyp
        m_TM(2, 1) = -m_TM(1, 2)
        m_TM(3, 3) = 1
    End Sub

    ''' <summary>
    ''' Global to local. After TrnMatGrad(90), global (1,0) becomes (0,-1). h holds the new x so
    ''' that the z line can still use the original x.
    ''' </summary>
    Public Sub fTrnKrdGL(ByRef x As Single, ByRef z As Single)
        Dim h As Double
        h = m_TM(1, 1) * x + m_TM(1, 2) * z
        z = CSng(m_TM(2, 1) * x + m_TM(2, 2) * z)
        x = CSng(h)
    End Sub

    ''' <summary>
    ''' Local to global, using the transpose, which undoes fTrnKrdGL: (0,-1) goes back to (1,0).
    ''' </summary>
    Public Sub fTrnKrdLG(ByRef x As Single, ByRef z As Single)
        Dim h As Double
        h = m_TM(1, 1) * x + m_TM(2, 1) * z
        z = CSng(m_TM(1, 2) * x + m_TM(2, 2) * z)
        x = CSng(h)
    End Sub

    ''' <summary>
    ''' CInt rounds the results to the nearest integer, with halves going to even.
    ''' </summary>
    Public Sub lTrnKrdGL(ByRef x As Integer, ByRef z As Integer)
        Dim fx As Single, fz As Single
        fx = x : fz = z
        fTrnKrdGL(fx, fz)
        x = CInt(fx) : z = CInt(fz)
    End Sub

    Public Sub lTrnKrdLG(ByRef x As Integer, ByRef z As Integer)
        Dim fx As Single, fz As Single
        fx = x : fz = z
        fTrnKrdLG(fx, fz)
        x = CInt(fx) : z = CInt(fz)
    End Sub

    ''' <summary>
    ''' Same algorithm and return codes as basMath.Skar.
    ''' </summary>
    Public Sub Skar(ByVal X1 As Single, ByVal Z1 As Single, ByVal X2 As Single, ByVal Z2 As Single, _
                    ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, _
                    ByRef XRET As Single, ByRef ZRET As Single, ByRef ret As String)
        'Beräkna en eventuell skärning mellan de båda linjerna (X3,Y3)-(X4,Y4) och (x1,y1) - (x2,y2)
        Dim fk1!, fk2!, m1!, m2!

        ret = "Y"
        XRET = 0
        ZRET = 0

        If X1 = X2 Then
            XRET = X1
            ret = "1"
        Else
            fk1 = (Z2 - Z1) / (X2 - X1)
            m1 = Z1 - fk1 * X1
        End If

        If X3 = X4 Then
            If ret = "1" Then
                ret = "N"
            Else
                ret = "2"
                XRET = X3
            End If
        Else
            fk2 = (Z4 - Z3) / (X4 - X3)
            m2 = Z3 - fk2 * X3
        End If

        If ret = "Y" And fk1 = fk2 Then ret = "N"

        If ret = "1" Then
            ZRET = fk2 * XRET + m2
            ret = "Y"
        ElseIf ret = "2" Then
            ZRET = fk1 * XRET + m1
            ret = "Y"
        ElseIf ret = "Y" Then
            XRET = (m2 - m1) / (fk1 - fk2)
            ZRET = fk1 * XRET + m1
        End If

    End Sub

End Class
