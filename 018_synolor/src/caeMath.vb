Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Public Class caeMath ' This is a dummy class in order to package several methods into one namespace
    Public Const Convertmm4tom4 As Single = 0.000000000001!
    Public Const Convertmm3tom3 As Single = 0.000000001!
    Public Const Convertm4tomm4 As Single = 1000000000000.0!
    Public Const Convertm3tomm3 As Single = 1000000000.0!
    Public Const Convertmm2tom2 As Single = 0.000001!
    Public Const Convertm2tomm2 As Single = 1000000.0!
    Public Const Convertmm6tom6 As Single = 0.000000000000000001!

    Public Const Convertmmtom As Single = 0.001!
    Public Const Convertmtomm As Single = 1000.0!

    Public Const ConvertkNtoMN As Single = 0.001!

    ''' <summary>
    ''' 72 points per inch divided by 25.4 mm per inch.
    ''' </summary>
    Public Const PointsPermm As Single = 2.8346457

    Public Shared Function Grd2rad(ByRef deg As Single) As Single
        Grd2rad = (deg * System.Math.PI) / 180.0#
    End Function

    Public Shared Function Rad2deg(ByRef rad As Single) As Single
        Rad2deg = ((rad / System.Math.PI) * 180.0#)
    End Function

    Public Shared Function COTdeg(ByRef deg As Single) As Single
        ' Within 1 degree of 90 or 270 the result is forced to 0. Angles of 0 and 180 are not
        ' guarded and give a non-finite value.
        If (System.Math.Abs(deg - 90.0#) < 1.0# Or System.Math.Abs(deg - 270.0#) < 1.0#) Then
            COTdeg = 0.0#
        Else
            COTdeg = 1.0# / System.Math.Tan(Grd2rad(deg))
        End If
    End Function

    Public Shared Function ACOTdeg(ByRef deg As Single) As Single
        ' Result is in degrees within -90..90. An input of 0 yields Atan of infinity, that is 90.
        ACOTdeg = ((System.Math.Atan(1.0! / deg)) * 180.0# / System.Math.PI)
    End Function


    Public Shared Function arccot(ByVal rad As Single) As Single
        arccot = ((System.Math.PI / 2.0 - System.Math.Atan(rad)) * 180.0# / System.Math.PI)
    End Function

    Public Shared Function acot(ByVal rad As Single) As Single
        ' This is 90 plus atan in degrees, whereas arccot is 90 minus atan: acot(1) is 135 and
        ' arccot(1) is 45.
        acot = ((System.Math.Atan(rad) + 2.0 * System.Math.Atan(1.0)) * 180.0# / System.Math.PI)
    End Function

    Public Shared Function cot(ByVal deg As Single) As Single

        cot = 1.0# / System.Math.Tan(deg * System.Math.PI / 180.0#)

    End Function

    Public Shared Function cotrad(ByVal rad As Single) As Single

        cotrad = (1.0# / System.Math.Tan(rad))


    End Function

    Public Shared Function rad(ByVal deg As Single) As Single

        rad = (System.Math.PI / 180.0#) * deg

    End Function

    Public Shared Sub SwitchTal(ByRef Vektor() As Single, ByRef Antal As Integer)
        Dim i As Integer
        Dim tmp As Single
        Dim St As Integer
        ' CInt rounds halves to even, so 7 elements give St = 4 and 5 give 2. The middle element
        ' of an odd count is at most swapped with itself, so elements 1..Antal are still reversed
        ' correctly.
        St = CInt(Antal / 2.0#)
        i = 1
        Do While i <= St
            tmp = Vektor(i)
            Vektor(i) = Vektor(Antal + 1 - i)
            Vektor(Antal + 1 - i) = tmp
            i = i + 1
        Loop
    End Sub
    Public Shared Sub Switchxkrd(ByRef x() As Single, ByRef Antal As Integer)
        '*** DESCRIPTION :
        ' INPUT        : Antal             Number of elements
        '
        ' CHANGE       : x                 x coordinates
        '*** END
        Dim i As Integer
        ' Mirrors each x about the last coordinate, which is read before it is overwritten because
        ' it is visited last. Example: 0, 2, 5 becomes 5, 3, 0, and reversing gives 0, 3, 5.
        For i = 1 To Antal
            x(i) = x(Antal) - x(i)
        Next i
        SwitchTal(x, Antal)
    End Sub
    Public Shared Function Interpolering(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal x As Single) As Single

        ' Coincident x values would divide by zero, so y1 is returned. Example: (0,10) to (4,30)
        ' at x = 1 gives 15.
        If System.Math.Abs(x2 - x1) < 0.0000000001 Then
            Interpolering = y1
        Else
            Interpolering = y1 + (((y2 - y1) / (x2 - x1)) * (x - x1))
        End If

    End Function

    Public Shared Function Tetadeg(ByRef dx As Single, ByRef dz As Single) As Single
        '*** DESCRIPTION :
        ' Function calculates angle at coordinates dx and dz
        '
        ' INPUT        : dx                X   coordinate
        '              : dz                Z   coordinate
        '*** END
        Dim Rad2deg As Single = 180.0# / 3.14159265358979
        If System.Math.Abs(dz) < 0.000001 Then
            If dx < 0.0# Then
                Tetadeg = 180.0
            Else
                Tetadeg = 0.0#
            End If
        ElseIf System.Math.Abs(dx) < 0.000001 Then
            If dz > 0 Then
                Tetadeg = 90.0#
            Else
                Tetadeg = 270
            End If
        Else
            ' Atan only covers -90..90, so the quadrant is restored from the signs. The result
            ' lies in 0..360, rounded to 0.01. Example: dx = -1, dz = 1 gives -45 + 180 = 135; dx
            ' = 1, dz = -1 gives 315.
            Tetadeg = System.Math.Round(System.Math.Atan(dz / dx) * Rad2deg, 2)
            If dx < 0 Then
                Tetadeg += 180
            ElseIf dz < 0 Then
                Tetadeg = 360 + Tetadeg
            End If
        End If

    End Function

    Public Shared Function YPOLY(ByRef X As Single, ByRef COEF() As Single, ByRef NDEG As Integer) As Single
        '*** DESCRIPTION :
        ' Function returns the value of a polynomic in the point X0. YPOLY = a0 + a1 * X0 + a2*X0^2 + a3 * X0^3 + ....
        '
        ' INPUT        : X                 X coordinate in the point
        '              : Coef[]            a0,a1,a2,a3...
        '              : NDEG              Degree of polynomic
        '*** END

        Dim SUM As Single
        Dim ZX As Single
        Dim I As Integer
        ' COEF is 1-based: COEF(1) is a0 and COEF(I + 1) multiplies X^I, so NDEG + 1 entries are
        ' needed from index 1. Example: 1, 2, 3 with X = 2 gives 1 + 4 + 12 = 17.
        SUM = COEF(1)
        For I = 1 To NDEG
            ZX = X
            For i1 As Integer = 1 To I - 1
                ZX = ZX * X
            Next i1
            SUM = SUM + COEF(I + 1) * ZX
        Next I
        YPOLY = SUM

    End Function

    Public Shared Sub ZERPOL(ByRef COEF() As Single, ByRef NDEG As Integer, ByRef XPOLY() As Single, ByRef NPOLY As Integer)
        '*** DESCRIPTION :
        ' This subroutine will calculate zeros at polynomic ( y=a0+a1*x0+a2*x0^2+.. ) max to second degree
        '
        ' INPUT        : COEF []           a0,a1,a2....
        '              : NDEG              degree of polynomic
        ' CHANGE       : XPOLY []          zeros X coordinate
        '              : NPOLY             number of zeros
        '
        ' Calls        : ZERPO3
        '*** END
        Dim BB As Single
        Dim NLOOP As Integer
        ' A zero constant term makes x = 0 a root. It is returned alone and the other roots are
        ' not searched.
        If System.Math.Abs(COEF(1)) < 0.0000000001! Then
            NPOLY = 1
            XPOLY(1) = 0.0#
        ElseIf NDEG = 1 Or System.Math.Abs(COEF(3)) + System.Math.Abs(COEF(4)) < 0.0000000001! Then
            If System.Math.Abs(COEF(2)) > 0.0000000001! Then
                NPOLY = 1
                XPOLY(1) = -COEF(1) / COEF(2)
            Else
                NPOLY = 0
            End If
        ElseIf NDEG = 2 Or System.Math.Abs(COEF(4)) < 0.0000000001! Then
            ' Roots of c*x^2 + b*x + a are -b/(2c) ± sqrt(BB). Example: 2 - 3x + x^2 gives BB =
            ' 2.25 - 2 = 0.25 and roots 1.5 ± 0.5, that is 2 and 1.
            BB = (COEF(2) ^ 2) / (4.0 * COEF(3) ^ 2) - COEF(1) / COEF(3)
            ' A BB of exactly zero (a double root) is reported as two equal roots.
            If BB >= 0.0# Then
                BB = System.Math.Sqrt(BB)
                NPOLY = 2

                XPOLY(1) = (-COEF(2) / (2.0! * COEF(3))) + BB
                XPOLY(2) = (-COEF(2) / (2.0! * COEF(3))) - BB
            Else
                NPOLY = 0
            End If
        Else
            BB = 1.0!
            ZERPO3(COEF, 0.0001, 20, BB, NLOOP)
            ' Fewer than 20 passes counts as a converged root; hitting the limit reports none.
            If NLOOP < 20 Then
                NPOLY = 1
                XPOLY(1) = BB
            Else
                NPOLY = 0
            End If
        End If
    End Sub

    Public Shared Sub ZERPO3(ByRef COEF() As Single, ByRef EPS As Single, ByRef MLOOP As Integer, ByRef XNEW As Single, ByRef NLOOP As Integer)
        '*** DESCRIPTION :
        ' ZERPO3 READS COEFFICIENTS FOR A THIRD DEGREE POLYNOMIAL PUTS AN
        ' INITIAL GUESS XNEW AND SEARCHES FOR A NEW XNEW, AT WHICH THE
        ' POLYNOMIAL IS ZERO. IF IT FINDS A X-VALUE FULFILLING DIFF(XO,XNEW)
        ' THEN XNEW IS PUT LOOP COUNTER =0.    IF NO ZERO IS FOUND
        ' BEFORE EXCEEDING MLOOP NUMBER OF ITERATIONS, THE LAST XNEW IS
        ' PUT OBACK AND LOOP COUNTER =MLOOP.
        '
        '*** END

        '     A ZERO FOR THE CUBIC POLYNOMIAL YPOL=A+B*X+C*X**2+D*X**3
        '     IS SELECTED WHICH IS CLOSEST TO AN INPUT VALUE XNEW
        '     A NEW ZERO IS FOUND IF DIFF(XNEW,XOLD) < EPS
        'EPS        : CONVERGENCE CRITERION
        'COEF       : CONTAINS THE POLYNOMIAL COEFFICIENTS
        'Y          : Y=A+B*X+C*X**2+D*X**3
        'XOLD       : X-VALUE USED IN LAST ITERATION
        'XNEW       : X-VALUE FOR NEW PROPOSED ZERO
        '

        Dim XOLD As Single
        Dim YOLD As Single
        Dim Y As Single
        ' The first secant point is x = 0, whose polynomial value is COEF(1).
        XOLD = 0.0#
        YOLD = COEF(1)
        Y = 1.0#
        NLOOP = 0
        Dim XNEXT As Single
        Dim bContinue As Boolean = True
        Do While bContinue
            NLOOP = NLOOP + 1
            bContinue = False
            ' Horner form of COEF(1) + COEF(2)*x + COEF(3)*x^2 + COEF(4)*x^3.
            Y = XNEW * (XNEW * (XNEW * COEF(4) + COEF(3)) + COEF(2)) + COEF(1)

            ' Secant step through the last two points. When their values are nearly equal the step
            ' would blow up, so the midpoint of the two x values is taken instead.
            If System.Math.Abs(Y - YOLD) > 0.000001 Then XNEXT = XOLD - YOLD * (XNEW - XOLD) / (Y - YOLD) Else XNEXT = (XOLD + XNEW) / 2.0!

            ' Stops once two successive guesses differ by at most EPS, or after MLOOP passes. The
            ' returned XNEW is the last accepted guess, and NLOOP equals MLOOP only when the limit
            ' was reached.
            If System.Math.Abs(XNEW - XOLD) > EPS And NLOOP < MLOOP Then
                XOLD = XNEW
                YOLD = Y
                XNEW = XNEXT
                bContinue = True
            End If
        Loop

    End Sub

    Public Shared Sub TRNKRD(ByRef X As Single, ByRef Z As Single, ByRef TM(,) As Single, ByRef COMND As String)
        Dim Temp As Single
        If COMND = "GL" Then
            ' Temp holds the new X because the Z line still needs the old X. "GL" applies TM and
            ' "LG" its transpose, which undoes it for the rotation built by TRNMAT.
            Temp = TM(1, 1) * X + TM(1, 2) * Z
            Z = TM(2, 1) * X + TM(2, 2) * Z
        ElseIf COMND = "LG" Then
            Temp = TM(1, 1) * X + TM(2, 1) * Z
            Z = TM(1, 2) * X + TM(2, 2) * Z
        End If
        X = Temp
    End Sub

    Public Shared Sub TRNMAT(ByRef DX As Single, ByRef DZ As Single, ByRef L As Single, ByRef TM(,) As Single)
        Dim i, j As Integer
        L = System.Math.Sqrt(DX * DX + DZ * DZ)
        For i = 1 To 3
            For j = 1 To 3
                TM(j, i) = 0.0#
            Next j
        Next i
        ' Rows hold cos and sin of the direction. Example: DX = 3, DZ = 4 gives L = 5, cos 0.6,
        ' sin 0.8. DX and DZ both zero give L = 0 and non-finite entries. TM must allow indices
        ' 1..3.
        TM(1, 1) = DX / L
        TM(2, 2) = TM(1, 1)
        TM(1, 2) = DZ / L
        TM(2, 1) = -TM(1, 2)
        TM(3, 3) = 1.0#
    End Sub


    ''' <summary>
    ''' Intersection of the line through points 1 and 2 with the line through 3 and 4. ret ends as
    ''' "Y" with xRet and zRet set, or "N" for parallel lines (both vertical, or equal slopes even
    ''' if they coincide). Example: (0,0)-(2,2) and (0,2)-(2,0) meet at (1,1).
    ''' </summary>
    Public Shared Sub Skar(ByVal x1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal z2 As Single, ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, ByRef xRet As Single, ByRef zRet As Single, ByRef ret As String)
        Dim Lut1, Lut2, k1, k2 As Single
        ret = "Y"
        xRet = 0.0#
        zRet = 0.0#
        If x1 = x2 Then
            xRet = x1
            ' "1" and "2" are interim marks for a vertical first or second line; the other line's
            ' equation then gives z.
            ret = "1"
        Else
            k1 = (z2 - z1) / (x2 - x1)
            Lut1 = z1 - k1 * x1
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
            Lut2 = Z3 - k2 * X3
        End If

        If ret = "Y" And k1 = k2 Then ret = "N"
        If ret = "1" Then
            zRet = k2 * xRet + Lut2
            ret = "Y"
        ElseIf ret = "2" Then
            zRet = k1 * xRet + Lut1
            ret = "Y"
        ElseIf ret = "Y" Then
            xRet = (Lut2 - Lut1) / (k1 - k2)
            zRet = k1 * xRet + Lut1
        End If

    End Sub


    Public Shared Function Tal2RitningsText(ByVal ftal As Single, ByVal szFormatString As String) As String

        Dim StoTxt As String
        Dim I As Integer

        StoTxt = ftal.ToString(szFormatString)
        ' Pads on the left to the length of the format string; longer text is not cut. Example:
        ' "##.0" with 3.5 gives " 3.5".
        I = Len(szFormatString) - Len(StoTxt)
        If I < 0 Then I = 0
        Tal2RitningsText = Space(I) + StoTxt

    End Function

    Public Shared Function nint(ByVal s As Single) As Integer

        ' Int floors, so fractions from 0.51 round up and 0.5 rounds down: 2.51 gives 3, 2.5 gives
        ' 2, -2.5 gives -3.
        nint = CInt(Int(s + 0.49))

    End Function
    Public Shared Function NarmastUddaTal(ByVal s As Single) As Integer
        Dim Tal As Integer

        Tal = CInt(Int(s))
        ' Int floors first, then an even value is raised by one: 4.7 gives 5, 5.3 gives 5.
        If (Tal And 1) = 0 Then Tal = Tal + 1

        NarmastUddaTal = Tal

    End Function
    Public Shared Function NarmastJamnaTal(ByVal s As Single) As Integer
        Dim Tal As Integer

        Tal = CInt(Int(s))
        ' Int floors first, then an odd value is raised by one: 5.3 gives 6, 4.7 gives 4.
        If Tal And 1 Then Tal = Tal + 1

        NarmastJamnaTal = Tal

    End Function
    Public Shared Function GetOddNumber(ByVal Num As Integer) As Integer
        'Get closest odd number
        Dim i As Integer
        ' Floor keeps negative input right: 4 and 5 give 5, and -3 gives -3.
        i = CInt(System.Math.Floor(Num / 2.0#))
        GetOddNumber = i * 2 + 1
    End Function
    Public Shared Function GetEvenNumber(ByVal Num As Integer) As Integer
        'Get closest even number
        Dim i As Integer
        ' CInt rounds halves to even, so an odd Num moves to the neighbour that is a multiple of
        ' four: 5 gives 4, 7 gives 8.
        i = CInt(Num / 2)
        GetEvenNumber = i * 2
    End Function
    Public Shared Function radians(ByVal grad As Single) As Single
        radians = (System.Math.PI / 180.0#) * grad
    End Function

    Public Shared Function VINKEL(ByRef X1 As Single, ByRef X2 As Single, ByRef Z1 As Single, ByRef Z2 As Single) As Single
        '*** DESCRIPTION :
        ' Function calculates angle between points 1( x1,z1 ), point 2( x2,z2 ) with z-axis
        ' in plane xz red
        '
        ' INPUT        : X1                X-coordinate start point
        '              : X2                 X-coordinate end point
        '              : Z1                Z-coordinate start point
        '              : Z2                Z-coordinate end point
        '*** END

        Dim Rad2deg As Single = 180.0# / 3.14159265358979
        Dim dx, dz As Single
        dx = X2 - X1
        dz = Z2 - Z1
        If System.Math.Abs(dx) < 0.000001 Then
            If dz > 0.0# Then VINKEL = 90.0# Else VINKEL = -90.0#
        Else
            ' Angle is measured from the x direction within -90..90 and rounded to 0.1. Swapping
            ' the two points gives the same value, and a vertical line gives 90 or -90 by the sign
            ' of dz.
            VINKEL = Math.Round(System.Math.Atan(dz / dx) * Rad2deg * 10.0) / 10.0#
        End If
    End Function

    Public Shared Function VinkelMax90(ByRef Grad As Single) As Single
        Dim Dgrd As Single
        Dgrd = Grad
        If Dgrd < 0.0# Then
            Dgrd = -Dgrd
        Else
            ' Folds 90..180 back into 0..90: 120 gives 60, and -30 gives 30.
            If Dgrd > 90 And Dgrd < 180 Then Dgrd = 180 - Dgrd
        End If
        VinkelMax90 = Dgrd
    End Function
    Public Shared Function VINK(ByRef X1 As Single, ByRef X2 As Single, ByRef Z1 As Single, ByRef Z2 As Single) As Single
        Dim DX As Single
        Dim DZ As Single
        DX = X2 - X1
        DZ = Z2 - Z1
        VINK = VINKD(DX, DZ)
    End Function
    Public Shared Function VINKD(ByRef DX As Single, ByRef DZ As Single) As Single
        '*** DESCRIPTION :
        ' Function calculates angle at coordinates dx and dz
        '
        ' INPUT        : dx                X   coordinate
        '              : dz                Z   coordinate
        '*** END
        Dim Rad2deg As Single = 180.0# / 3.14159265358979

        If System.Math.Abs(DZ) < 0.000001 Then

            If DX < 0.0# Then
                VINKD = 180.0#
            Else
                VINKD = 0.0#
            End If
        ElseIf System.Math.Abs(DX) < 0.000001 Then
            If DZ > 0.0# Then
                VINKD = 90.0#
            Else
                VINKD = 270.0#
            End If
        Else
            ' Same quadrant handling as Tetadeg, but rounded to 0.1 degree.
            VINKD = Math.Round(System.Math.Atan(DZ / DX) * Rad2deg * 10.0) / 10.0#
            If DX < 0.0# Then
                VINKD = VINKD + 180.0#
            Else
                If DZ < 0.0# Then
                    VINKD = 360.0# + VINKD
                End If

            End If
        End If

    End Function

    Public Const DensitetStal As Int16 = 7858
End Class
