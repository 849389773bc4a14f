' Collects shared numeric helpers for the calculations: unit-conversion constants, degree/radian
' and cotangent conversions, direction angles of a vector, polynomial evaluation and real-root
' search, 2D rotation matrices and line intersection, and rounding to integers and to aligned
' text. Every array-based routine indexes from 1 and leaves element 0 untouched, so callers size
' arrays one larger than the count. ZERPOL picks a closed form by polynomial degree and hands
' cubics to the secant search in ZERPO3. TRNMAT builds the matrix that TRNKRD then applies in
' either direction.
Option Strict Off
Option Explicit On
Public Class caeMath

'*----------------------------------
'* Modul för matemeriska och geometriska funktioner
'*
'* Funktioner
'*   Grd2rad        Omvandla graderna till radianer
'*   Rad2deg        Omvandla radianer till grader
'*   ACOTdeg       Cotangens invers i grader
'*   COTdeg        Cotangens i grader
'*   YPOLY         Beräkna polynomets värde
'*   TETADEG       Vinkeln mellan x,y
'*   VINK          Tetadeg (kompatibilitet)
'*   VINKD         Tetadeg (kompatibilitet)
'*   TRNMAT        Transformation m
'*   TRNKRD        Transformation m
'*
'* Metoder
'*   SwitchTal     ordna vektorn från slutet till början
'*   Switchxkrd    Flippa koordinaterna
'*   ZERPOL        Nolleställ polynom
'*   ZERPO3        Nolleställ 3:e gradens polynom
'*
'* Signaturer
'*   ADBV    Allmänna betongdokument
'*---------------------------------

Public Const Convertmm4tom4 As Single = 0.000000000001 '1E-12
Public Const Convertmm3tom3 As Single = 0.000000001 '1E-09
''' <summary>
''' Stored as Single, so this and the other large factors carry only about seven significant digits.
''' </summary>
Public Const Convertm4tomm4 As Single = 1000000000000.0# '1E12
Public Const Convertm3tomm3 As Single = 1000000000
Public Const Convertmm2tom2 As Single = 0.000001 '1E-06
Public Const Convertm2tomm2 As Single = 1000000
Public Const Convertmm6tom6 As Single = 0.000000000000000001
Public Const Convertmmtom As Single = 0.001 '1E-03
Public Const Convertmtomm As Single = 1000
Public Const ConvertkNtoMN As Single = 0.001 '1E-03
''' <summary>
''' 72 typographic points per inch divided by 25.4 mm per inch.
''' </summary>
Public Const PointsPermm As Single = 2.8346457! '* Antal punkter(Points) per millimeter
Public Const DensitetStal As Short = 7858

''' <summary>
''' The argument is ByRef but only read, so the caller's variable is never changed.
''' </summary>
Public Shared Function Grd2rad(ByRef deg As Single) As Single
    Return deg * System.Math.PI / 180
End Function
Public Shared Function Rad2deg(ByRef rad As Single) As Single
    Return rad / System.Math.PI * 180
End Function
''' <summary>
''' Within one degree of 90 or 270 the result is forced to 0 instead of being computed; at 0 degrees
''' the tangent is zero and the division gives infinity.
''' </summary>
Public Shared Function COTdeg(ByRef deg As Single) As Single
    If System.Math.Abs(deg - 90) < 1 Or System.Math.Abs(deg - 270) < 1 Then
        COTdeg = 0
    Else
        COTdeg = 1 / System.Math.Tan(Grd2rad(deg))
    End If
End Function
''' <summary>
''' Takes a cotangent value, not an angle, and returns the angle in -90..90 degrees via Atan(1/x): x
''' = 1 gives 45, x = -1 gives -45, and x = 0 divides to infinity, giving 90.
''' </summary>
Public Shared Function ACOTdeg(ByRef deg As Single) As Single
    Return System.Math.Atan(1 / deg) * 180 / System.Math.PI
End Function
''' <summary>
''' Takes a cotangent value and returns 90 minus Atan in degrees, range 0..180, so negative inputs
''' land above 90: x = 1 gives 45, x = -1 gives 135.
''' </summary>
Public Shared Function arccot(ByVal rad As Single) As Single
    Return ((System.Math.PI / 2) - System.Math.Atan(rad)) * 180 / System.Math.PI
End Function
''' <summary>
''' Adds Atan to 90 degrees (2*Atan(1) is pi/2), so acot(x) equals arccot(-x): x = 1 gives 135.
''' </summary>
Public Shared Function acot(ByVal rad As Single) As Single
    Return ((System.Math.Atan(rad) + 2 * System.Math.Atan(1)) * 180 / System.Math.PI)
End Function
''' <summary>
''' Unlike COTdeg there is no guard near 90 or 270, and deg = 0 divides by a zero tangent and gives
''' infinity.
''' </summary>
Public Shared Function cot(ByVal deg As Single) As Single
    Return 1 / System.Math.Tan(deg * System.Math.PI / 180)
End Function
Public Shared Function cotrad(ByVal rad As Single) As Single
    Return 1 / System.Math.Tan(rad)
End Function

''' <summary>
''' Same result as Grd2rad and radians, but takes the argument by value.
''' </summary>
Public Shared Function rad(ByVal deg As Single) As Single
    Return (System.Math.PI / 180) * deg
End Function

''' <summary>
''' Reverses elements 1..Antal in place. The loop limit Antal/2 is rounded to Integer with banker's
''' rounding, so Antal = 7 gives 4 and the last pass swaps the middle element with itself, while
''' Antal = 5 gives 2; odd and even counts both come out right.
''' </summary>
Public Shared Sub SwitchTal(ByRef Vektor() As Single, ByRef Antal As Integer)
    Dim i As Integer
    Dim Dum As Single
    '* ordna vectorn från slutet till början
    '*
    For i = 1 To Antal / 2
        Dum = Vektor(i)
        Vektor(i) = Vektor(Antal + 1 - i)
        Vektor(Antal + 1 - i) = Dum
    Next
End Sub
''' <summary>
''' Mirrors each coordinate about the last one and then reverses the order, so an ascending list
''' from 0 to L stays ascending: [0, 2, 5] becomes [5, 3, 0] and then [0, 3, 5]. The last element is
''' overwritten only on the final pass, so every earlier pass still reads the original end value.
''' </summary>
Public Shared Sub Switchxkrd(ByRef x() As Single, ByRef Antal As Integer)
    Dim i As Integer
    '*
    '* Flippa X, x(i) = L-x(i)
    '*
    For i = 1 To Antal
        x(i) = (x(Antal) - x(i))
    Next
    '* ordna vectorn från slutet till början
    '*
    SwitchTal(x, Antal)
End Sub
''' <summary>
''' Straight-line interpolation through two points, which also extrapolates beyond them: (0,0),
''' (10,5) and x = 4 give 2. When x1 and x2 are within 1E-10 it returns y1 rather than divide by a
''' near-zero span.
''' </summary>
Public Shared Function Interpolering(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal x As Single) As Single

    '* Interpolera mellan (x1,y1) och (x2,y2)
    '* Fel då (X2 = X1)
    If System.Math.Abs(x2 - x1) < (0.0000000001) Then
        Interpolering = y1
    Else
        Interpolering = y1 + ((y2 - y1) / (x2 - x1)) * (x - x1)
    End If

End Function

''' <summary>
''' Direction of the vector (dx, dz) in degrees 0..360, rounded to two decimals. Near-zero
''' components are tested first, so (0,0) gives 0, and the -90..90 Atan result is shifted by
''' quadrant: (-1,-1) gives 45 + 180 = 225, (1,-1) gives -45 + 360 = 315.
''' </summary>
Public Shared Function Tetadeg(ByRef dx As Single, ByRef dz As Single) As Single
    Dim dAlfa As Single
    Dim Rad2Grd As Single = 57.29578 '180/3.14159265358957
    '* Vinkeln i sektorindelningen (Theta)
    '
    If System.Math.Abs(dz) < 0.000001 Then
        If dx < 0 Then
            dAlfa = 180
        Else
            dAlfa = 0
        End If
    ElseIf System.Math.Abs(dx) < 0.000001 Then
        If dz > 0 Then
            dAlfa = 90
        Else
            dAlfa = 270
        End If
    Else
        dAlfa = System.Math.Round(System.Math.Atan(dz / dx) * Rad2Grd, 2)
        If dx < 0 Then
            dAlfa = dAlfa + 180
        ElseIf dz < 0 Then
            dAlfa = 360 + dAlfa
        End If
    End If
    Tetadeg = dAlfa
End Function

''' <summary>
''' COEF(1) is the constant term and COEF(i+1) multiplies X^i, with each power rebuilt by repeated
''' multiplication; coefficients 1, 2, 3 with NDEG 2 and X = 2 give 1 + 4 + 12 = 17, and NDEG 0
''' returns COEF(1).
''' </summary>
Public Shared Function YPOLY(ByRef X As Single, ByRef COEF() As Single, ByRef NDEG As Integer) As Single
    Dim i As Integer
    Dim j As Integer
    Dim P As Single
    YPOLY = COEF(1)
    For i = 1 To NDEG
        '
        P = X
        For j = 1 To i - 1
            P = P * X
        Next j

        YPOLY = YPOLY + COEF(i + 1) * P
    Next i
End Function

''' <summary>
''' Returns the real roots in XPOLY(1..NPOLY). COEF must reach index 4 even for lower degrees,
''' because the Or tests evaluate COEF(3) and COEF(4) in full. A zero constant term goes straight to
''' the single root 0, and no other roots are reported then.
''' </summary>
Public Shared Sub ZERPOL(ByRef COEF() As Single, ByRef NDEG As Integer, ByRef XPOLY() As Single, ByRef NPOLY As Integer)
    Dim zeroPoly As Single
    Dim iCount As Integer
    If System.Math.Abs(COEF(1)) < 0.0000000001! Then
        NPOLY = 1
        XPOLY(1) = 0.0
    ElseIf NDEG = 1 Or System.Math.Abs(COEF(3)) + System.Math.Abs(COEF(4)) < 0.0000000001! Then
        If System.Math.Abs(COEF(2)) > 0.0000000001! Then
            NPOLY = 1
            XPOLY(1) = -COEF(1) / COEF(2)
        Else
            NPOLY = 0
        End If
    ElseIf NDEG = 2 Or System.Math.Abs(COEF(4)) < 0.0000000001! Then
        ' Quadratic roots as -b/2a plus or minus sqrt(b²/4a² - c/a): for 2 - 3x + x² the radicand
        ' is 9/4 - 2 = 0.25, giving 1.5 ± 0.5, so roots 2 and 1. A negative radicand reports no
        ' roots.
        zeroPoly = System.Math.Pow(COEF(2), 2) / (4 * System.Math.Pow(COEF(3), 2)) - COEF(1) / COEF(3)
        ' A value of exactly zero (a double root) reports two equal roots.
        If zeroPoly >= 0 Then
            zeroPoly = System.Math.Sqrt(zeroPoly)
            NPOLY = 2
            XPOLY(1) = (-COEF(2) / (2 * COEF(3)) + zeroPoly)
            XPOLY(2) = (-COEF(2) / (2 * COEF(3)) - zeroPoly)
        Else
            NPOLY = 0
        End If
    Else
        ' Cubic case: one root from the secant search started at 1.0 with tolerance 1E-4 and 20
        ' passes; hitting the pass limit counts as no root.
        zeroPoly = 1.0!
        ZERPO3(COEF, 0.0001, 20, zeroPoly, iCount)
        If iCount < 20 Then
            NPOLY = 1
            XPOLY(1) = zeroPoly
        Else
            NPOLY = 0
        End If
    End If
End Sub
''' <summary>
''' Secant search for a root of COEF(1) + COEF(2)x + COEF(3)x² + COEF(4)x³, using x = 0 (where f is
''' COEF(1)) as the first old point and the caller's XNEW as the second. Each pass evaluates f at
''' XNEW by Horner's rule; when f barely changes between the two points it steps to their midpoint
''' instead of dividing. The answer is left in XNEW, and NLOOP counts passes, reaching MLOOP if the
''' steps never shrink below EPS.
''' </summary>
Public Shared Sub ZERPO3(ByRef COEF() As Single, ByRef EPS As Single, ByRef MLOOP As Integer, ByRef XNEW As Single, ByRef NLOOP As Integer)
    Dim FOLD, FNEW, XOLD, X As Single
    Dim ILOOP As Boolean = True
    XOLD = 0.0
    FOLD = COEF(1)
    FNEW = 1.0
    NLOOP = 0
    Do While ILOOP
        NLOOP = NLOOP + 1
        ILOOP = False
        FNEW = ((COEF(4) * XNEW + COEF(3)) * XNEW + COEF(2)) * XNEW + COEF(1)
        If System.Math.Abs(FNEW - FOLD) > 0.000001 Then
            ' For x³ - 8 started at 1: f(0) = -8 and f(1) = -7, so the first step is 0 - (-8)(1 -
            ' 0)/(-7 + 8) = 8.
            X = XOLD - FOLD * (XNEW - XOLD) / (FNEW - FOLD)
        Else
            X = (XOLD + XNEW) / 2.0!
        End If
        If (System.Math.Abs(XNEW - XOLD) > EPS) And (NLOOP < MLOOP) Then
            XOLD = XNEW
            FOLD = FNEW
            XNEW = X
            ILOOP = True
        End If
    Loop
End Sub
''' <summary>
''' "GL" multiplies (X, Z) by TM and "LG" by its transpose, which undoes it for a TRNMAT matrix:
''' with TM from TRNMAT(3, 4), GL turns (3, 4) into (5, 0). XTMP keeps X unchanged until Z has been
''' computed from it.
''' </summary>
Public Shared Sub TRNKRD(ByRef X As Single, ByRef Z As Single, ByRef TM(,) As Single, ByRef COMND As String)
    Dim XTMP As Single
    If COMND = "GL" Then
        XTMP = TM(1, 1) * X + TM(1, 2) * Z
        Z = TM(2, 1) * X + TM(2, 2) * Z
    ElseIf COMND = "LG" Then
        XTMP = TM(1, 1) * X + TM(2, 1) * Z
        Z = TM(1, 2) * X + TM(2, 2) * Z
    End If
    X = XTMP
End Sub
''' <summary>
''' Builds a rotation whose first row is the unit vector of (DX, DZ) and returns the length in L; TM
''' needs indices up to 3 in both dimensions. DX = 3 and DZ = 4 give L = 5, TM(1,1) = TM(2,2) = 0.6,
''' TM(1,2) = 0.8 and TM(2,1) = -0.8. A zero vector makes L zero and the entries NaN.
''' </summary>
Public Shared Sub TRNMAT(ByRef DX As Single, ByRef DZ As Single, ByRef L As Single, ByRef TM(,) As Single)
    L = System.Math.Sqrt(DX * DX + DZ * DZ)
    Dim I As Integer
    Dim J As Integer
    For J = 1 To 3
        For I = 1 To 3
            TM(I, J) = 0.0
        Next I
    Next J
    TM(1, 1) = DX / L
    TM(2, 2) = TM(1, 1)
    TM(1, 2) = DZ / L
    TM(2, 1) = -TM(1, 2)
    TM(3, 3) = 1.0
End Sub

''' <summary>
''' Intersects the infinite lines through the two point pairs using slope k and intercept m, without
''' checking segment ends. "1" and "2" mark a vertical first or second line only while working; the
''' final ret is "Y" or "N". (0,0)-(2,2) with (0,2)-(2,0) gives k1 = 1, k2 = -1 and m2 = 2, so the
''' point is (1,1). Equal slopes give "N" with (0,0); two vertical lines give "N" with xRet left at
''' x1.
''' </summary>
Public Shared Sub Skar(ByVal x1 As Single, ByVal z1 As Single, ByVal x2 As Single,
                ByVal z2 As Single, ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single,
                ByVal Z4 As Single, ByRef xRet As Single, ByRef zRet As Single, ByRef ret As String)
    '* Returparameter för ret:
    '*  "Y"  Linjerna skär varandra.
    '*  "1"  Linjerna skär varandra i (xret,zret).
    '*  "2"  Linjerna skär varandra i (xret,zret).
    '*  "N"  Linjerna är parallella, eller en eller båda linjerna är ej begränsande,
    '*       eller en eller båda linjernas ändpunkter sammanfaller (oändlig skärning).
    '*
    Dim k1 As Single
    Dim k2 As Single
    Dim m1 As Single
    Dim m2 As Single
    ret = "Y"
    xRet = 0
    zRet = 0
    '* Bestäm linjernas riktningskoefficient.
    '*
    If x1 = x2 Then
        xRet = x1
        ret = "1"
    Else
        k1 = (z2 - z1) / (x2 - x1)
        m1 = z1 - k1 * x1
    End If
    If X3 = X4 Then
        If ret = "1" Then
            ret = "N"
        Else
            ret = "2"
            xRet = X3
        End If
    Else
        k2 = (Z4 - Z3) / (X4 - X3)
        m2 = Z3 - k2 * X3
    End If
    If ret = "Y" And k1 = k2 Then
        ret = "N"
    End If
    '*
    If ret = "1" Then
        zRet = k2 * xRet + m2
        ret = "Y"
    ElseIf ret = "2" Then
        zRet = k1 * xRet + m1
        ret = "Y"
    ElseIf ret = "Y" Then
        xRet = (m2 - m1) / (k1 - k2)
        zRet = k1 * xRet + m1
    End If
End Sub

''' <summary>
''' Pads on the left to the length of the format string, so the text right-aligns in a fixed-width
''' column: 3.5 with "##0.0" gives "3.5" behind two spaces. Longer results are returned whole.
''' </summary>
Public Shared Function Tal2RitningsText(ByVal ftal As Single, ByVal szFormatString As String) As String

    Dim szStr As String
    Dim szTemp As String

    szTemp = ftal.ToString(szFormatString)

    ' Högerställ texten
    szStr = Space(System.Math.Max(0, Len(szFormatString) - Len(szTemp)))
    szStr = szStr + szTemp

    Tal2RitningsText = szStr

End Function

''' <summary>
''' Int floors, so adding 0.49 rounds to nearest but sends exact halves down: 2.5 gives 2, 2.51
''' gives 3, -1.6 gives -2.
''' </summary>
Public Shared Function nint(ByVal s As Single) As Integer

    Return Int(s + 0.49)
End Function

''' <summary>
''' Floors, then moves an even result up by one: 4.7 gives 5, 5.2 stays 5, and -2.3 floors to -3 and
''' stays there.
''' </summary>
Public Shared Function NarmastUddaTal(ByVal s As Single) As Integer

    Dim tal As Integer
    tal = Int(s)
    If (tal And &H1S) = 0 Then
        tal = tal + 1
    End If

    Return tal

End Function

''' <summary>
''' Floors, then moves an odd result up by one: 5.2 gives 6, 4.9 gives 4.
''' </summary>
Public Shared Function NarmastJamnaTal(ByVal s As Single) As Integer

    Dim tal As Integer
    tal = Int(s)
    If tal And &H1S Then
        tal = tal + 1
    End If

    Return tal
End Function

''' <summary>
''' CInt on Num/2 uses banker's rounding, so the result is not always the nearest odd number: 4
''' gives 5, 5 gives 5, 6 gives 7, 7 gives 9.
''' </summary>
Public Shared Function GetOddNumber(ByVal Num As Integer) As Integer

    GetOddNumber = CInt(Num / 2) * 2 + 1

End Function

''' <summary>
''' Same banker's rounding as GetOddNumber: 5 gives 4, 6 gives 6, 7 gives 8.
''' </summary>
Public Shared Function GetEvenNumber(ByVal Num As Integer) As Integer

    GetEvenNumber = CInt(Num / 2) * 2

End Function

Public Shared Function radians(ByVal grad As Single) As Single
    Return (System.Math.PI / 180) * grad
End Function

''' <summary>
''' Note the argument order X1, X2, Z1, Z2. Returns the slope angle in -90..90 degrees rounded to
''' 0.1, so a line and its reverse give the same value; a vertical difference gives 90 if DZ is
''' positive and -90 otherwise.
''' </summary>
Public Shared Function VINKEL(ByRef X1 As Single, ByRef X2 As Single, ByRef Z1 As Single, ByRef Z2 As Single) As Single
    Dim Rad2Grd As Single = 57.29578
    Dim DX As Single
    Dim DZ As Single
    DX = X2 - X1
    DZ = Z2 - Z1
    '* Vinkeln i sektorindelningen (Theta)
    If System.Math.Abs(DX) < 0.000001 Then
        If DZ > 0 Then
            VINKEL = 90
        Else
            VINKEL = -90
        End If
    Else
        VINKEL = System.Math.Round(System.Math.Atan(DZ / DX) * Rad2Grd * 10) / 10
    End If
End Function
''' <summary>
''' Folds negative angles to their size and angles strictly between 90 and 180 to 180 minus the
''' angle: -30 gives 30 and 135 gives 45, while 180 and above come back unchanged.
''' </summary>
Public Shared Function VinkelMax90(ByRef Grad As Single) As Single
    Dim Vinkel As Single
    Vinkel = Grad
    If Vinkel < 0 Then
        Vinkel = -Vinkel
    ElseIf Vinkel > 90 And Vinkel < 180 Then
        Vinkel = 180 - Vinkel
    End If
    VinkelMax90 = Vinkel
End Function

''' <summary>
''' Same argument order as VINKEL, but through VINKD it returns a full 0..360 direction from point 1
''' to point 2.
''' </summary>
Public Shared Function VINK(ByRef X1 As Single, ByRef X2 As Single, ByRef Z1 As Single, ByRef Z2 As Single) As Single
    Dim DX As Single
    Dim DZ As Single
    DX = X2 - X1
    DZ = Z2 - Z1
    ' Vinkeln mellan X-axeln och koordinat (Theta)
    VINK = VINKD(DX, DZ)
End Function
''' <summary>
''' Same quadrant logic as Tetadeg but rounded to 0.1 degree: (-1, -1) gives 225.
''' </summary>
Public Shared Function VINKD(ByRef DX As Single, ByRef DZ As Single) As Single
    Dim VINK As Single
    Dim Rad2Grd As Single = 57.29578 '180/3.14159265358957
    '* Vinkeln i sektorindelningen (Theta)
    If System.Math.Abs(DZ) < 0.000001 Then
        If DX < 0 Then
            VINK = 180
        Else
            VINK = 0
        End If
    ElseIf System.Math.Abs(DX) < 0.000001 Then
        If DZ > 0 Then
            VINK = 90
        Else
            VINK = 270
        End If
    Else
        VINK = System.Math.Round(System.Math.Atan(DZ / DX) * Rad2Grd * 10) / 10
        If DX < 0 Then
            VINK = VINK + 180
        ElseIf DZ < 0 Then
            VINK = 360 + VINK
        End If
    End If
    VINKD = VINK
End Function
End Class
