Option Strict On
Option Explicit On
Public Module basMath

#Region "Konstanter"
    ''' <summary>
    ''' These constants are repeated in caeMath, so keep both sets equal.
    ''' </summary>
    Public Const Convertmm4tom4 As Single = 0.000000000001 ' ConvertVmm2V hanterar 6 enheter
    Public Const Convertmm3tom3 As Single = 0.000000001 ' ConvertVmm2V hanterar 6 enheter
    Public Const Convertm4tomm4 As Single = 1000000000000.0
    Public Const Convertm3tomm3 As Single = 1000000000.0
    Public Const Convertmm2tom2 As Single = 0.000001 ' ConvertVmm2V hanterar 6 enheter
    Public Const Convertm2tomm2 As Single = 1000000.0
    Public Const Convertmm6tom6 As Single = 0.000000000000000001
    Public Const Convertmmtom As Single = 0.001 ' ConvertVmm2V hanterar 6 enheter
    Public Const Convertmtomm As Single = 1000.0
    Public Const ConvertkNtoMN As Single = 0.001
    ''' <summary>
    ''' 72 points per inch divided by 25.4 mm per inch.
    ''' </summary>
    Public Const PointsPermm As Single = 2.8346457
    Public Const DensitetStal As Short = 7858     'kg/m3
#End Region

#Region " PUBLIC SUB PackArray(Single array)"
    '		 ********************************************
    '		 *
    '		 * PUBLIC SUB PackArray(Single array)
    '		 *
    '		 ********************************************
    '		 *
    '		 * Beskrivning
    '		 * ~~~~~~~~~~~
    '		 * Skiftar vektorns element ett steg mot index 0
    '		 *
    '		 * In- och Utparametrar
    '		 * ~~~~~~~~~~~~~~~~~~~~
    '		 * Single array
    '		 *
    Public Sub packArray(ByRef array() As Single)

        Dim i As Integer

        ' Each element takes its successor's value. The last element keeps its old value, so it
        ' ends up duplicated. The length does not change, and an array of 0 or 1 element is left
        ' as it is.
        For i = 0 To array.Length - 2
            array(i) = array(i + 1)
        Next

    End Sub

    Public Sub packArray(ByRef array() As Integer)

        Dim i As Integer

        For i = 0 To array.Length - 2
            array(i) = array(i + 1)
        Next

    End Sub

#End Region

#Region " PUBLIC FUNCTION YIntp"
    '		 ********************************************
    '		 *
    '		 * PUBLIC FUNCTION YIntp
    '		 *
    '		 ********************************************
    '		 *
    '		 * Beskrivning
    '		 * ~~~~~~~~~~~
    '		 * Linjär interpolering
    '		 *
    '		 * In- och Utparametrar
    '		 * ~~~~~~~~~~~~~~~~~~~~
    '		 * Returnerar interpolerade y-värdet för Loc x
    '		 *
    '		 * Single x1
    '		 * Single y1
    '		 * Single x2
    '		 * Single y2
    '		 * Single x
    '		 *
    Public Function YIntp(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal x As Single) As Single

        ' Coincident x values would divide by zero, so y1 is returned. There is no clamping, so an
        ' x outside x1..x2 extrapolates. Example: (0, 0), (10, 5) and x = 4 give 2.
        If Math.Abs(x2 - x1) < 0.0000000001 Then
            Return y1
        Else
            Return y1 + (y2 - y1) / (x2 - x1) * (x - x1)
        End If

    End Function

#End Region

#Region " Max & Min "

    Public Function Max(ByVal a As Single, ByVal b As Single) As Single

        ' Equal values return b. If either value is NaN the comparison is False and b is returned.
        If (a > b) Then Return a

        Return b
    End Function

    Public Function Min(ByVal a As Single, ByVal b As Single) As Single

        ' Equal values return b. If either value is NaN the comparison is False and b is returned.
        If (a < b) Then Return a

        Return b
    End Function

#End Region

#Region " PUBLIC SUB GenCirkelGeom(Single xdim)"
    '		 ********************************************
    '		 *
    '		 * PUBLIC SUB GenCirkelGeom(Single xdim)
    '		 *
    '		 ********************************************
    '		 *
    '		 * Beskrivning
    '		 * ~~~~~~~~~~~
    '		 * Cirkelgeometri
    '		 *
    '		 * In- och Utparametrar
    '		 * ~~~~~~~~~~~~~~~~~~~~
    '		 * Koordinaterna för en cirkel med Radie R
    '		 *
    '		 * Single radie
    '		 * Single Geom(0 To 1, 0 To 36)
    '		 * Integer iAntalkrd
    '		 *
    Public Sub GenCirkelGeom(ByVal radie As Single, ByRef Geom(,) As Single, ByRef iAntalkrd As Integer)
        Dim vinkel As Single

        ' Produces 37 points at 0, 10, ..., 360 degrees. The last point repeats the first to close
        ' the outline, so Geom needs second-dimension index 36. Steps of 10 are exact in Single,
        ' so 360 is reached and included.
        iAntalkrd = -1
        vinkel = 0
        Do
            iAntalkrd = iAntalkrd + 1
            Geom(0, iAntalkrd) = CType(Math.Cos(vinkel * Math.PI / 180), Single) * radie
            Geom(1, iAntalkrd) = CType(Math.Sin(vinkel * Math.PI / 180), Single) * radie
            vinkel = vinkel + 10.0!
        Loop While vinkel <= 360.0!
        ' Turns the last index into a count, 37.
        iAntalkrd = iAntalkrd + 1
    End Sub

    Public Sub GenCirkelBageXY(ByVal radie As Single, ByVal GradBeg As Single, ByVal GradEnd As Single, _
            ByRef x() As Single, ByRef y() As Single, ByRef iAntalkrd As Integer)
        Dim vinkel As Single

        iAntalkrd = -1 'räknare, första varvet ges index 0
        ' The loop includes GradEnd when it lies on the 10-degree grid, so 0 to 90 gives 10
        ' points. If GradEnd is below GradBeg the loop does not run and the count is 0. x and y
        ' must hold that many points.
        For vinkel = GradBeg To GradEnd Step 10.0!
            iAntalkrd = iAntalkrd + 1
            x(iAntalkrd) = CType(Math.Cos(vinkel * Math.PI / 180), Single) * radie
            y(iAntalkrd) = CType(Math.Sin(vinkel * Math.PI / 180), Single) * radie
        Next
        iAntalkrd = iAntalkrd + 1

    End Sub


#End Region

#Region " Kodningsfunktioner"

    ''' <summary>
    ''' Int rounds down, so the switch to rounding up happens near a fraction of 0.51, not 0.5. For
    ''' example, 2.6 + 0.49 = 3.09 gives 3, 2.5 + 0.49 = 2.99 gives 2, and -2.6 + 0.49 = -2.11 gives
    ''' -3.
    ''' </summary>
    Public Function nint(ByVal s As Single) As Integer
        ' VbScript ger avrundning uppåt
        ' t.ex vid 1.5 avrundas det till 2
        nint = CInt(Int(s + 0.49))
    End Function

    Public Function NarmastUddaTal(ByVal s As Single) As Integer
        ' avrundning tillnärmsta udda tal
        Dim ih As Integer

        ' Int rounds down first, and an even result is then raised by one. So 4.7 gives 5, 5.9
        ' gives 5 and -2.3 gives -3. The And test reads the lowest bit, which also works for
        ' negative numbers.
        ih = CInt(Int(s))
        If ((ih And 1) = 0) Then
            ih = ih + 1
        End If

        NarmastUddaTal = ih
    End Function

    Public Function NarmastJamnaTal(ByVal s As Single) As Integer
        ' avrundning tillnärmsta jämna tal
        Dim ih As Integer

        ' Int rounds down first, and an odd result is then raised by one. So 4.7 gives 4 and 5.2
        ' gives 6.
        ih = CInt(Int(s))
        If ((ih And 1) <> 0) Then
            ih = ih + 1
        End If

        NarmastJamnaTal = ih
    End Function


    ''' <summary>
    ''' The argument is a cotangent value, not an angle. The result is in degrees within 0..180: 1
    ''' gives 45 and -1 gives 135.
    ''' </summary>
    Public Function arccot(ByVal s As Single) As Single
        ' Bågtangens
        arccot = CType((Math.PI / 2.0! - Math.Atan(s)) * 180.0! / Math.PI, Single)
    End Function

    ''' <summary>
    ''' Computes 90 + atan in degrees, so 1 gives 135 and -1 gives 45.
    ''' </summary>
    Public Function acot(ByVal s As Single) As Single
        ' Arcuscotangens
        acot = CType((Math.Atan(s) + 2 * Math.Atan(1)) * 180.0! / Math.PI, Single)
    End Function

    ''' <summary>
    ''' Takes degrees. At 0 Tan is 0, and the result is infinity.
    ''' </summary>
    Public Function cot(ByVal grad As Single) As Single
        ' Cotangens
        cot = CType(1.0! / Math.Tan(grad * Math.PI / 180), Single)
    End Function

    Public Function cotrad(ByVal rad As Single) As Single
        ' Cotangens
        cotrad = CType(1.0! / Math.Tan(rad), Single)
    End Function
#End Region

#Region " PUBLIC SUB SkÃ¤rning"
    '		 ********************************************
    '		 *
    '		 * PUBLIC SUB Sub SkÃ¤rning( ... )
    '		 *
    '		 ********************************************
    '		 *
    '		 * Beskrivning
    '		 * ~~~~~~~~~~~
    '		 * Skärningen mellan två linjer
    '		 *
    '		 * In- och Utparametrar
    '		 * ~~~~~~~~~~~~~~~~~~~~
    '		 *
    '		 * ret Y;N;1;2
    '		 *
    Public Sub Skar(ByVal x1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal z2 As Single, _
          ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, _
          ByRef xRet As Single, ByRef zRet As Single, ByRef ret As String)

        ' Intersects the infinite lines through the two point pairs, so the point may lie outside
        ' both segments. Example: (0,0)-(2,2) and (0,2)-(2,0) have slopes 1 and -1 and intercepts
        ' 0 and 2, giving the point (1, 1).
        Dim lutning1 As Single, lutning2 As Single, y0iskrlin1 As Single, y0iskrlin2 As Single

        ' Skärningskoordinaterna sätts = 0
        ret = "Y"
        xRet = 0.0!
        zRet = 0.0!
        ' Linje 1
        If x1 = x2 Then
            ' Skär linje 1 lodrätt, linje2 behöver kanske inte beräknas
            xRet = x1
            ' "1" and "2" only mark a vertical line inside this method. They are turned into "Y"
            ' below, so callers see only "Y" or "N".
            ret = "1"
        Else
            ' The vertical and parallel tests use exact equality. Nearly parallel lines give a
            ' distant point instead of "N", and coincident lines give "N".
            lutning1 = (z2 - z1) / (x2 - x1)
            y0iskrlin1 = z1 - lutning1 * x1
            ' Vid returvärdet "1" beräknas linje 2
        End If
        ' Linje 2
        If X3 = X4 Then
            If ret = "1" Then
                ' Linje 1 och linje 2 är vertikala, skär inte
                ret = "N"
            Else
                ' Skär linje 2, lodrätt, linje 1 beräknas
                ret = "2"
                xRet = X3
            End If
        Else
            lutning2 = (Z4 - Z3) / (X4 - X3)
            y0iskrlin2 = Z3 - lutning2 * X3
        End If
        ' Skär linje 1 & 2, båda linjerna kan beräknas om parallelle
        If ret = "Y" And lutning1 = lutning2 Then
            ' Parallella linjer, skär inte
            ret = "N"
        End If
        ' Skär en linjen lodrät
        If ret = "1" Then
            ' Skär linje 1
            zRet = lutning2 * xRet + y0iskrlin2
            ret = "Y"
        ElseIf ret = "2" Then
            ' Skär linje 2
            zRet = lutning1 * xRet + y0iskrlin1
            ret = "Y"
        ElseIf ret = "Y" Then
            ' Reached only with two non-vertical lines of different slope, so the denominator is
            ' not zero.
            xRet = (y0iskrlin2 - y0iskrlin1) / (lutning1 - lutning2)
            zRet = lutning1 * xRet + y0iskrlin1
        Else
            ' Skär linje 1 och linje 2 eller skär inte
        End If

    End Sub

#End Region

    Function Tal2RitningsText(ByVal ftal As Single, ByVal szFormatString As String) As String
        Dim szTal As String
        szTal = ftal.ToString(szFormatString)
        ' Pads on the left to the length of the format string so numbers line up in drawings: 5
        ' with "###0" becomes "   5". The formatted text must not be longer than the format
        ' string, since Space rejects a negative count. ToString follows the current culture's
        ' decimal separator.
        Tal2RitningsText = Space(Len(szFormatString) - Len(szTal)) & szTal
    End Function

    Public Function pi() As Single
        ' A Single rounding of pi, less precise than the double Math.PI used by the other
        ' functions.
        pi = 3.141593
    End Function

    Public Function b2Int(ByVal b As Boolean) As Short
        If b Then
            ' Returns 1 for True, unlike CShort(True), which gives -1.
            b2Int = 1
        Else
            b2Int = 0
        End If
    End Function
    ' In Degrees
    Public Function radians(ByVal grad As Single) As Single
        'need Math.PI
        radians = CType((Math.PI / 180 * grad), Single)
    End Function

End Module

Public Class caeMath

#Region "Konstanter"
    Public Const Convertmm4tom4 As Single = 0.000000000001 ' ConvertVmm2V hanterar 6 enheter
    Public Const Convertmm3tom3 As Single = 0.000000001 ' ConvertVmm2V hanterar 6 enheter
    Public Const Convertm4tomm4 As Single = 1000000000000.0
    Public Const Convertm3tomm3 As Single = 1000000000.0
    Public Const Convertmm2tom2 As Single = 0.000001 ' ConvertVmm2V hanterar 6 enheter
    Public Const Convertm2tomm2 As Single = 1000000.0
    Public Const Convertmm6tom6 As Single = 0.000000000000000001
    Public Const Convertmmtom As Single = 0.001 ' ConvertVmm2V hanterar 6 enheter
    Public Const Convertmtomm As Single = 1000.0
    Public Const ConvertkNtoMN As Single = 0.001
    Public Const PointsPermm As Single = 2.8346457
    Public Const DensitetStal As Short = 7858 ' kg/m3
#End Region

#Region " public double (rad & deg)"
    '		 ********************************************
    '		 *
    '		 * PUBLIC FUNCTION Grd2Rad(Single & deg)
    '		 *
    '		 ********************************************
    Public Shared Function Grd2rad(ByRef deg As Single) As Single
        Return CType(deg * 3.141592653589793 / 180.0, Single)
    End Function

    '		 ********************************************
    '		 *
    '		 * PUBLIC FUNCTION Rad2Deg(Single & rad)
    '		 *
    '		 ********************************************
    Public Shared Function Rad2deg(ByRef rad As Single) As Single
        Return CType(rad / 3.141592653589793 * 180.0, Single)
    End Function

    Public Shared Function COTdeg(ByRef deg As Single) As Single
        '	 ********************************************
        '	 *
        '	 * PUBLIC FUNCTION COTdeg(Single & deg)
        '	 *
        '	 ********************************************
        '	 *
        '	 * Beskrivning
        '	 * ~~~~~~~~~~~
        '	 * Cotangens vinkeln deg
        '	 *
        '	 * In- och Utparametrar
        '	 * ~~~~~~~~~~~~~~~~~~~~
        '	 * deg	Vinkel i grader
        '	 *
        If (Math.Abs(deg - 90.0!) < 1.0!) Or (Math.Abs(deg - 270.0!) < 1.0!) Then
            ' Within 1 degree of 90 or 270 the result is forced to 0, the exact value at those
            ' angles, so 89.5 also gives 0. Near 0 and 180 there is no such band.
            Return 0.0!
        Else
            Return CType(1.0 / Math.Tan(Grd2rad(deg)), Single)
        End If

    End Function

    '		 ********************************************
    '		 *
    '		 * PUBLIC FUNCTION ACOTdeg(Single & deg)
    '		 *
    '		 ********************************************
    Public Shared Function ACOTdeg(ByRef deg As Single) As Single
        ' The argument is a cotangent value, and the result is in -90..90 degrees. An input of 0
        ' gives 1/0 = infinity, so the result is 90.
        Return CType(Math.Atan(1.0! / deg) * 180.0 / 3.141592653589793, Single)
    End Function

    ''' <summary>
    ''' The input is a cotangent value. The result is in degrees within 0..180.
    ''' </summary>
    Public Shared Function arccot(ByVal rad As Single) As Single
        ' Bågtangens
        Return CType((1.5707963267948966 - Math.Atan(rad)) * 180.0 / 3.141592653589793, Single)
    End Function

    ''' <summary>
    ''' Computes 90 + atan in degrees: 1 gives 135.
    ''' </summary>
    Public Shared Function acot(ByVal rad As Single) As Single
        ' Arcuscotangens
        Return CType((Math.Atan(rad) + 2 * Math.Atan(1.0)) * 180.0 / 3.141592653589793, Single)
    End Function

    Public Shared Function cot(ByVal deg As Single) As Single
        ' Cotangens
        Return CType(1.0 / Math.Tan(deg * 3.141592653589793 / 180.0), Single)
    End Function

    Public Shared Function cotrad(ByVal rad As Single) As Single
        ' Cotangens
        Return CType(1.0 / Math.Tan(rad), Single)
    End Function

    Public Shared Function rad(ByVal deg As Single) As Single
        '	 ********************************************
        '	 *
        '	 * PUBLIC FUNCTION rad(Single deg)
        '	 *
        '	 ********************************************
        '	 *
        '	 * Beskrivning
        '	 * ~~~~~~~~~~~
        '	 * Omvandling deg till rad nödvändig för
        '	 * trigonometriska funktioner
        '	 *
        '	 * In- och Utparametrar
        '	 * ~~~~~~~~~~~~~~~~~~~~
        '	 * rad	Vinkel i radianer
        '	 * deg	Vinkel i grader
        '	 *
        Return CType(0.017453292519943295 * deg, Single)
    End Function
#End Region

#Region " public SwitchTal "
    Public Shared Sub SwitchTal(ByRef Vektor() As Single, ByRef Antal As Integer)
        '	 ********************************************
        '	 *
        '	 * PUBLIC SUB SwitchTal (& Single array, & Antal As Integer)
        '	 *
        '	 ********************************************
        '	 *
        '	 * Beskrivning
        '	 * ~~~~~~~~~~~
        '	 * SwitchTal reverserar fältelementens index,
        '	 * 1 = n , 2 = n -1 , ... , n = 1
        '	 *
        '	 * In- och Utparametrar
        '	 * ~~~~~~~~~~~~~~~~~~~~
        '	 * Vektor
        '	 *
        '	 * Antal	Antal element i vektorn
        '	 *

        Dim dtal As Single
        Dim i As Integer

        ' CInt rounds halves to even, so Antal 7 gives 4 passes and Antal 3 gives 2. The extra
        ' pass swaps the middle element with itself and changes nothing. Elements 1 to Antal are
        ' reversed, and index 0 is not touched.
        For i = 1 To CInt(Antal / 2)
            dtal = Vektor(i)
            Vektor(i) = Vektor(Antal + 1 - i)
            Vektor(Antal + 1 - i) = dtal
        Next
    End Sub
#End Region

#Region " public Switchxkrd "
    ''' <summary>
    ''' Measures each coordinate back from the last point, then reverses the order. Example with
    ''' Antal 3 and x(1..3) = 0, 2, 5: after the loop the values are 5, 3, 0, and after SwitchTal
    ''' they are 0, 3, 5. Index 0 is not touched.
    ''' </summary>
    Public Shared Sub Switchxkrd(ByRef x() As Single, ByRef Antal As Integer)
        '	 ********************************************
        '	 *
        '	 * PUBLIC SUB Switchxkrd(Single x(), Integer)
        '	 *
        '	 ********************************************
        '	 *
        '	 * Beskrivning
        '	 * ~~~~~~~~~~~
        '	 * Räknar om x-koordinaterna från sista punkten
        '	 * och vänder ordningen
        '	 *
        '	 * In- och Utparametrar
        '	 * ~~~~~~~~~~~~~~~~~~~~
        '	 * x
        '	 *
        '	 * Antal	Antal
        '	 *

        Dim i As Integer

        For i = 1 To Antal
            ' The loop must run upward. x(Antal) is overwritten, with 0, only in the last pass, so
            ' every earlier pass still subtracts from the original last coordinate.
            x(i) = x(Antal) - x(i)
        Next
        SwitchTal(x, Antal)
    End Sub
#End Region

#Region " public function Interpolering "
    Public Shared Function Interpolering(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal x As Single) As Single
        '	 ********************************************
        '	 *
        '	 * PUBLIC FUNCTION Interpolering
        '	 *
        '	 ********************************************
        '	 *
        '	 * Beskrivning
        '	 * ~~~~~~~~~~~
        '	 * Linjär interpolering
        '	 *
        '	 * In- och Utparametrar
        '	 * ~~~~~~~~~~~~~~~~~~~~
        '	 * Returnerar interpolerade y-värdet för Loc x
        '	 *
        '	 * Single x1
        '	 * Single y1
        '	 * Single x2
        '	 * Single y2
        '	 * Single x
        '	 *

        If Math.Abs(x2 - x1) < 0.0000000001 Then
            ' Same rules as basMath.YIntp: coincident x values return y1, and an x outside x1..x2
            ' extrapolates.
            Return y1
        Else
            Return y1 + (y2 - y1) / (x2 - x1) * (x - x1)
        End If
    End Function
#End Region

#Region " public function tetadeg "
    Public Shared Function Tetadeg(ByRef dx As Single, ByRef dz As Single) As Single
        '	 ********************************************
        '	 *
        '	 * PUBLIC FUNCTION tetadeg()
        '	 *
        '	 ********************************************
        '	 *
        '	 * Beskrivning
        '	 * ~~~~~~~~~~~
        '	 * Vinkeln (Grad) mellan x-axel och linje
        '	 * från (x1, z1) till (x2, z2)
        '	 *
        '	 * In- och Utparametrar
        '	 * ~~~~~~~~~~~~~~~~~~~~
        '	 * TetaDeg
        '	 *
        '	 * dx = x2 - x1
        '	 * dz = z2 - z1

        Dim tet As Single
        Dim grsrad As Single = 57.29578! ' = 180 / PI

        ' The dz test comes first, so dx = dz = 0 gives 0. Results lie in 0..360 and are rounded
        ' to 0.01 degree before the quadrant shift.
        If Math.Abs(dz) < 0.000001 Then
            ' tangens 0 eller oändlig
            If dx < 0.0! Then
                tet = 180.0!
            Else
                tet = 0.0!
            End If
        ElseIf Math.Abs(dx) < 0.000001 Then
            ' vinkel 90 eller 270 grader
            If dz > 0.0! Then
                tet = 90.0!
            Else
                tet = 270.0!
            End If
        Else
            tet = CType(Math.Round(Math.Atan(dz / dx) * grsrad, 2), Single)

            ' Atan only covers -90..90. For example, dx = -1, dz = -1 gives 45 + 180 = 225, and dx
            ' = 1, dz = -1 gives -45 + 360 = 315.
            If dx < 0.0! Then
                ' tet ar mellan 90 och 270
                tet = tet + 180.0!
            ElseIf dz < 0.0! Then
                ' tet ar mellan 270 och 360 ( 0 )
                tet = 360.0! + tet
            End If
        End If

        Return tet
    End Function
#End Region

#Region " Rotteringsberäkning "
    '		 ********************************************
    '		 *
    '		 * PUBLIC FUNCTION YPOLY(Single X, COEF, NDEG)
    '		 *
    '		 ********************************************
    '		 *
    '		 * Beskrivning
    '		 * ~~~~~~~~~~~
    '		 * Värdet YPOLY på polynomet Y = f(X) ges av:
    '		 *
    '		 * Y = COEF(1) + COEF(2)*X + COEF(3)*X^2 + ... +
    '		 *     COEF(NDEG+1)*X^NDEG
    '		 *
    '		 *	(NDEG är polynomets ordningstal)
    '		 *
    '		 * (konstanten och koefficienterna lagras i vektor
    '		 *	 COEF(). Vektorn måste alltså innehålla NDEG+1
    '		 *	 element)
    '		 *
    '		 * In- och Utparametrar
    '		 * ~~~~~~~~~~~~~~~~~~~~
    '		 *
    '		 * (Vektor x=f(y) coördinater COEF(n)
    '		 * (Kurvans ordningstal            NDEG
    '		 * (Värdet på polynomet            YPOLY
    '		 *
    Public Shared Function YPOLY(ByRef X As Single, ByRef COEF() As Single, ByRef NDEG As Integer) As Single
        Dim XPOL As Single
        Dim YPOL As Single
        Dim I As Integer

        ' COEF is 1-based, with COEF(1) as the constant, and indices 1 to NDEG+1 are read.
        ' Example: COEF(1..3) = 1, 2, 3, NDEG 2 and X = 2 give 1 + 4 + 12 = 17.
        YPOL = COEF(1)
        For I = 1 To NDEG
            XPOL = X ' X^1 ger X
            For J As Integer = 1 To I - 1
                XPOL = XPOL * X ' X^n ges av X * X^n-1
            Next
            YPOL = YPOL + COEF(I + 1) * XPOL
        Next

        Return YPOL
    End Function

    '		 ********************************************
    '		 *
    '		 * PUBLIC SUB ZERPOL(COEF(), NDEG, XPOLY(), NPOLY)
    '		 *
    '		 ********************************************
    '		 *
    '		 * Beskrivning
    '		 * ~~~~~~~~~~~
    '		 * Värdet XPOLY(I) på det i:te nollstället till
    '		 * polynomet Y = f(X) ges av:
    '		 *
    '		 * Y = COEF(1) + COEF(2)*X + COEF(3)*X^2 + ... + COEF(NDEG)^NDEG
    '		 *
    '		 * (konstanten och koefficienterna lagras i vektor COEF(). Vektorn
    '		 * måste alltså innehålla NDEG+1 element).
    '		 * (NDEG är polynomets ordningstal)
    '		 * (I nollstället är Y = 0)
    '		 *
    '		 * In- och Utparametrar
    '		 * ~~~~~~~~~~~~~~~~~~~~
    '		 * COEF(n)    Koefficienter i polynomet.
    '		 * NDEG       Polynomets ordningstal.
    '		 * XPOLY(n)   Rötter till polynomet. Varje nollställe X
    '		 *            är alltså en rot till den algebraiska ekvationen
    '		 *            Y = f(X) = 0.
    Public Shared Sub ZERPOL(ByRef COEF() As Single, ByRef NDEG As Integer, ByRef XPOLY() As Single, ByRef NPOLY As Integer)

        ' VB Or does not short-circuit, so COEF(3) and COEF(4) are read even when NDEG is 1 or 2.
        ' COEF must always reach index 4. COEF(1) is the constant term.
        Dim DISKRI As Single
        Dim NLOOP As Integer
        ' Linjär?

        If Math.Abs(COEF(1)) < 1.0E-10! Then
            ' Lutningen försvinner
            NPOLY = 1
            ' A zero constant term makes X = 0 a root. Only that root is reported, and the other
            ' roots are not sought.
            XPOLY(1) = 0.0!
        ElseIf (NDEG = 1) Or (Math.Abs(COEF(3)) + Math.Abs(COEF(4)) < 1.0E-10!) Then
            ' linjär
            If Math.Abs(COEF(2)) > 1.0E-10! Then
                NPOLY = 1
                XPOLY(1) = -COEF(1) / COEF(2)
            Else
                NPOLY = 0
            End If
            ' rötter
        ElseIf (NDEG = 2) Or (Math.Abs(COEF(4)) < 1.0E-10!) Then
            ' Kvadratisk kurva
            DISKRI = CType(COEF(2) ^ 2 / (4 * COEF(3) ^ 2) - COEF(1) / COEF(3), Single)

            ' DISKRI is (b/2a)^2 - c/a with a = COEF(3), b = COEF(2) and c = COEF(1). A zero
            ' discriminant, i.e. a double root, falls into the else branch and reports no root.
            If DISKRI > 0.0! Then
                DISKRI = CType(Math.Sqrt(DISKRI), Single)
                NPOLY = 2
                ' Example: COEF(1..3) = 6, -5, 1 gives DISKRI 0.25 and square root 0.5, so the
                ' roots are 2.5 + 0.5 = 3 and 2.5 - 0.5 = 2. XPOLY must reach index 2.
                XPOLY(1) = -COEF(2) / (2.0! * COEF(3)) + DISKRI
                XPOLY(2) = -COEF(2) / (2.0! * COEF(3)) - DISKRI
            Else
                ' Komplexa rötter
                NPOLY = 0
            End If

        Else
            ' Kurvan 3:e ordningen
            ZERPO3(COEF, 0.0001!, 20, DISKRI, NLOOP)
            ' ZERPO3 leaves NLOOP equal to its loop limit when it has not converged, so NLOOP
            ' below 20 is taken as a found root.
            If NLOOP < 20 Then
                NPOLY = 1
                XPOLY(1) = DISKRI
            Else
                NPOLY = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' COEF(1..4) hold the constant up to the cubic coefficient. XNEW is both the start value and
    ''' the result, and NLOOP returns the number of passes.
    ''' </summary>
    Public Shared Sub ZERPO3(ByRef COEF() As Single, ByRef EPS As Single, ByRef MLOOP As Integer, ByRef XNEW As Single, ByRef NLOOP As Integer)
        Dim XOLD As Single
        Dim YOLD As Single
        Dim YNEW As Single
        Dim XNASTA As Single
        Dim [LOOP] As Boolean

        XOLD = 0.0!
        YOLD = COEF(1)
        YNEW = 1.0!
        NLOOP = 0

        Do While [LOOP]
            NLOOP = NLOOP + 1
            [LOOP] = False

            ' Värdet YNEW för ett X=XNEW ges av:

            YNEW = XNEW * (XNEW * (XNEW * COEF(4) + COEF(3)) + COEF(2)) + COEF(1)

            '
            ' Estimering av optimalt nytt X-värde
            ' (Man vill ge s. k. över-relaxation)
            '
            If Math.Abs(YNEW - YOLD) > 0.000001 Then
                ' Secant step through (XOLD, YOLD) and (XNEW, YNEW). The next X is where that
                ' chord crosses Y = 0.
                XNASTA = XOLD - YOLD * (XNEW - XOLD) / (YNEW - YOLD)
            Else
                ' When the two Y values are almost equal the chord is nearly flat and a secant
                ' step would jump far, so the midpoint is used instead.
                XNASTA = (XOLD + XNEW) / 2.0!
            End If

            '
            '  Återvändnings punkt
            '
            If (Math.Abs(XNEW - XOLD) > EPS) And (NLOOP < MLOOP) Then
                ' Iteration goes on only while the step exceeds EPS and fewer than MLOOP passes
                ' have run. On stopping, XNEW holds the last estimate.
                XOLD = XNEW
                YOLD = YNEW
                XNEW = XNASTA
                [LOOP] = True
            End If
        Loop
    End Sub
#End Region

#Region " TRNKRD "
    ' ********************************************
    ' *
    ' * PUBLIC SUB TRNKRD(X, Z, TM(3,3), COMND)
    ' *
    ' ********************************************
    ' *
    ' * Beskrivning
    ' * ~~~~~~~~~~~
    ' * Transformerar koordinaterna (X,Z), med givna
    ' * Transformationsmatrisen TM(3,3) och kommando
    ' * COMND
    ' *
    ' * In- och Utparametrar
    ' * ~~~~~~~~~~~~~~~~~~~~
    Public Shared Sub TRNKRD(ByRef X As Single, ByRef Z As Single, ByRef TM(,) As Single, ByRef COMND As String)
        ' XX holds the new X because the old X is still needed to compute Z. Assigning X first
        ' would feed the rotated X into Z.
        Dim XX As Single

        ' With TM from TRNMAT(3, 4), "GL" turns (3, 4) into (5, 0), and "LG" turns (5, 0) back
        ' into (3, 4). "LG" uses the transposed matrix, which is the inverse of this rotation.
        If COMND = "GL" Then
            ' lokalt -> global koordinatsystem
            XX = TM(1, 1) * X + TM(1, 2) * Z
            Z = TM(2, 1) * X + TM(2, 2) * Z
        ElseIf COMND = "LG" Then
            ' globalt -> lokal koordinatsystem
            XX = TM(1, 1) * X + TM(2, 1) * Z
            Z = TM(1, 2) * X + TM(2, 2) * Z
        End If
        X = XX

    End Sub
#End Region

    '	 ********************************************
    '	 *
    '	 * PUBLIC SUB TRNMAT(DX, DZ, L, TM(3,3))
    '	 *
    '	 ********************************************
    '	 *
    '	 * Beskrivning
    '	 * ~~~~~~~~~~~
    '	 * Kvoter DX/L och DZ/L ges av:
    '	 *
    '	 * COS(TETA) = DX/L
    '	 * SIN(TETA) = DZ/L
    '	 *
    '	 * (där TETA är vinkeln räknat i Z-riktningen från positiv
    '	 *	 x-axel till KRONAV vilket betyder i medurs-riktning)
    '	 *
    '	 * Vektorer XI(3) och Zj(3) i KOORDINATSYSTEM (i, j, k) och
    '	 * VEKTORER (X, Y, Z) i KOORDINATSYSTEM (X, Y, Z) sambands-
    '	 * beskrivs i ALGEBRAFORM genom följande matrisekvation:
    '	 *
    '	 * | Xi | | X |
    '	 * | Zj | = [ DX/L  DZ/L ] * | Y |
    '	 * | Yk | | Z |
    '	 *
    '	 * [ -DZ/L  DX/L ]
    '	 * [ 0	 0 ]
    '	 *
    '	 *	( cos(TETA)   sin(TETA) )
    '	 * = ( -sin(TETA)  cos(TETA) )
    '	 *	( 0	 0 )
    '	 *
    '	 * (där [ .. ] betyder [ TM ] - Transformationsmatris)
    '	 *
    '	 * In- och Utparametrar
    '	 * ~~~~~~~~~~~~~~~~~~~~
    '	 *  DX, DZ	IN  (Real)
    '	 * L	OUT (Real)	sqrt(DX*DX+DZ*DZ)
    '	 * TM	OUT (Array --> Single)
    '	 *
    Public Shared Sub TRNMAT(ByRef DX As Single, ByRef DZ As Single, ByRef L As Single, ByRef TM(,) As Single)
        Dim ix As Integer
        Dim iz As Integer

        ' DX and DZ must not both be zero. L would then be 0, and every matrix entry would become
        ' NaN or infinity.
        L = CType(Math.Sqrt(DX * DX + DZ * DZ), Single)

        For ix = 1 To 3
            For iz = 1 To 3
                TM(iz, ix) = 0.0!
            Next
        Next
        ' Example DX 3, DZ 4: L is 5, TM(1,1) = TM(2,2) = 0.6, TM(1,2) = 0.8 and TM(2,1) = -0.8.
        ' TM needs upper bounds of at least 3, and index 0 is not used.
        TM(1, 1) = DX / L
        TM(2, 2) = TM(1, 1)
        TM(1, 2) = DZ / L
        TM(2, 1) = -TM(1, 2)
        TM(3, 3) = 1.0!

    End Sub

    '	 ********************************************
    '	 *
    '	 * PUBLIC SUB SkÃ¤rning( ... )
    '	 *
    '	 ********************************************
    '	 *
    '	 * Beskrivning
    '	 * ~~~~~~~~~~~
    '	 * Skärningen mellan två linjer
    '	 *
    '	 * In- och Utparametrar
    '	 * ~~~~~~~~~~~~~~~~~~~~
    '	 *
    '	 * ret Y;N;1;2
    '	 *
    Public Shared Sub Skar(ByVal x1 As Single, ByVal z1 As Single, ByVal x2 As Single, ByVal z2 As Single, _
          ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, _
          ByRef xRet As Single, ByRef zRet As Single, ByRef ret As String)

        ' Same rules as basMath.Skar: infinite lines, exact equality tests, and only "Y" or "N"
        ' returned.
        Dim lutning1 As Single, lutning2 As Single, y0iskrlin1 As Single, y0iskrlin2 As Single

        ' Skärningskoordinaterna sätts = 0
        ret = "Y"
        xRet = 0.0!
        zRet = 0.0!
        ' Linje 1
        If x1 = x2 Then
            ' Skär linje 1 lodrätt, linje2 behöver kanske inte beräknas
            xRet = x1
            ret = "1"
        Else
            lutning1 = (z2 - z1) / (x2 - x1)
            y0iskrlin1 = z1 - lutning1 * x1
            ' Vid returvärdet "1" beräknas linje 2
        End If
        ' Linje 2
        If X3 = X4 Then
            If ret = "1" Then
                ' Linje 1 och linje 2 är vertikala, skär inte
                ret = "N"
            Else
                ' Skär linje 2, lodrätt, linje 1 beräknas
                ret = "2"
                xRet = X3
            End If
        Else
            lutning2 = (Z4 - Z3) / (X4 - X3)
            y0iskrlin2 = Z3 - lutning2 * X3
        End If
        ' Skär linje 1 & 2, båda linjerna kan beräknas om parallelle
        If ret = "Y" And lutning1 = lutning2 Then
            ' Parallella linjer, skär inte
            ret = "N"
        End If
        ' Skär en linjen lodrät
        If ret = "1" Then
            ' Skär linje 1
            zRet = lutning2 * xRet + y0iskrlin2
            ret = "Y"
        ElseIf ret = "2" Then
            ' Skär linje 2
            zRet = lutning1 * xRet + y0iskrlin1
            ret = "Y"
        ElseIf ret = "Y" Then
            xRet = (y0iskrlin2 - y0iskrlin1) / (lutning1 - lutning2)
            zRet = lutning1 * xRet + y0iskrlin1
        Else
            ' Skär linje 1 och linje 2 eller skär inte
        End If

    End Sub

    Public Shared Function Tal2RitningsText(ByVal ftal As Single, ByVal szFormatString As String) As String
        Dim szTal As String
        szTal = ftal.ToString(szFormatString)

        Return Space(Len(szFormatString) - Len(szTal)) & szTal

    End Function

    ''' <summary>
    ''' Same rounding as basMath.nint: 2.6 gives 3 and 2.5 gives 2.
    ''' </summary>
    Public Shared Function nint(ByVal s As Single) As Integer
        ' VbScript ger avrundning uppåt
        ' t.ex vid 1.5 avrundas det till 2
        nint = CInt(Int(s + 0.49))
    End Function

    Public Shared Function NarmastUddaTal(ByVal s As Single) As Integer
        Dim ih As Integer

        ' avrundning tillnärmsta udda tal

        ih = CInt(Int(s))

        If (ih And 1) = 0 Then
            ih = ih + 1
        End If
        Return ih

    End Function

    Public Shared Function NarmastJamnaTal(ByVal s As Single) As Integer
        Dim ih As Integer

        ' avrundning tillnärmsta jämna tal

        ih = CInt(Int(s))

        If (ih And 1) <> 0 Then
            ih = ih + 1
        End If

        Return ih
    End Function

    Public Shared Function GetOddNumber(ByVal Num As Integer) As Integer

        Dim i As Integer

        ' Integer division truncates, so 7 gives 7 and 8 gives 9. The result is always odd.
        i = Num \ 2

        Return (2 * i + 1)

    End Function

    Public Shared Function GetEvenNumber(ByVal Num As Integer) As Integer

        Dim i As Integer

        ' Integer division truncates, so 7 gives 6 and 8 gives 8.
        i = Num \ 2

        Return (2 * i)

    End Function

#Region " public function radians "
    ' ********************************************
    ' *
    ' * PUBLIC FUNCTION radians(Single grad)
    ' *
    ' ********************************************
    ' *
    ' * Beskrivning
    ' * ~~~~~~~~~~~
    ' * Omvandling deg till rad nödvändig för
    ' * trigonometriska funktioner
    ' *
    ' * In- och Utparametrar
    ' * ~~~~~~~~~~~~~~~~~~~~
    ' * grad       IN (Single)
    ' * radians    OUT (Single)
    Public Shared Function radians(ByVal grad As Single) As Single
        'need Math.PI
        Return CType(Math.PI / 180 * grad, Single)
    End Function
#End Region

    ' ********************************************
    ' *
    ' * PUBLIC FUNCTION VINKEL(x1, x2, z1, z2)
    ' *
    ' ********************************************
    ' *
    ' * Beskrivning
    ' * ~~~~~~~~~~~
    ' * Vinkeln (Grad) mellan x-axel och linje
    ' * från (x1, z1) till (x2, z2)
    ' *
    ' * In- och Utparametrar
    ' * ~~~~~~~~~~~~~~~~~~~~
    ' * VINKEL
    ' *
    Public Shared Function VINKEL(ByRef X1 As Single, ByRef X2 As Single, ByRef Z1 As Single, ByRef Z2 As Single) As Single

        ' The argument order is X1, X2, Z1, Z2, not point by point.
        Dim Vinkelgrad As Single = 57.29578! ' 180 / PI
        Dim DX, DZ As Single

        DX = X2 - X1
        DZ = Z2 - Z1
        ' Only the slope matters, so results lie in -90..90 and the direction from point 1 to
        ' point 2 is lost: (0,0) to (-1,1) gives -45. With DX and DZ both 0 the result is -90.
        If Math.Abs(DX) < 0.000001 Then
            ' vinkel 90 eller -90 grader
            If DZ > 0.0! Then
                Return 90.0!
            Else
                Return -90.0!
            End If
        Else
            Return CType(Math.Round(Math.Atan(DZ / DX) * Vinkelgrad * 10.0) / 10.0, Single)
        End If

    End Function

    ' ********************************************
    ' *
    ' * PUBLIC FUNCTION VinkelMax90(Grad)
    ' *
    ' ********************************************
    ' *
    ' * Beskrivning
    ' * ~~~~~~~~~~~
    ' * Vinkeln (Grad) mellan x-axel och linje
    ' * från (x1, z1) till (x2, z2)
    ' * alltså < 90 grader
    ' * input grad
    Public Shared Function VinkelMax90(ByRef Grad As Single) As Single

        Dim Vinkelmat As Single

        Vinkelmat = Grad

        ' Folds inputs in -90..180 into 0..90, so -30 gives 30 and 120 gives 60. Values of 180 and
        ' above pass through unchanged, and -120 gives 120.
        If Vinkelmat < 0.0! Then
            Vinkelmat = -Vinkelmat
        ElseIf (Vinkelmat > 90.0!) And (Vinkelmat < 180.0!) Then
            Vinkelmat = 180.0! - Vinkelmat
        Else
            ' gör inget
        End If
        Return Vinkelmat

    End Function

    ' ********************************************
    ' *
    ' * PUBLIC FUNCTION VINK(x1, x2, z1, z2)
    ' *
    ' ********************************************
    ' *
    ' * Beskrivning
    ' * ~~~~~~~~~~~
    ' * Vinkeln (Grad) mellan x-axel och linje
    ' * från (x1, z1) till (x2, z2)
    ' *
    Public Shared Function VINK(ByRef X1 As Single, ByRef X2 As Single, ByRef Z1 As Single, ByRef Z2 As Single) As Single

        ' The argument order is X1, X2, Z1, Z2, as in VINKEL. The result is in 0..360.
        Dim DX, DZ As Single

        DX = X2 - X1
        DZ = Z2 - Z1
        Return VINKD(DX, DZ)

    End Function

    Public Shared Function VINKD(ByRef DX As Single, ByRef DZ As Single) As Single

        Dim Vinkelgrad As Single = 57.29578! ' 180 / PI
        Dim Vinkel As Single

        ' ********************************************
        ' *
        ' * VINKEL = vinkeln (Grad) mellan x-axel och linje
        ' *                    från (x1, z1) till (x2, z2)
        ' *
        ' * tex 135 grader
        ' *
        ' * vinkeln sparas med en noggrannhet av 0.1 grad
        ' ********************************************

        If Math.Abs(DZ) < 0.000001 Then
            If DX < 0.0! Then
                Vinkel = 180.0!
            Else
                Vinkel = 0.0!
            End If
        ElseIf Math.Abs(DX) < 0.000001 Then
            If DZ > 0.0! Then
                Vinkel = 90.0!
            Else
                Vinkel = 270.0!
            End If
        Else
            ' Same quadrant rules as Tetadeg, but rounded to 0.1 degree. Math.Round rounds halves
            ' to even.
            Vinkel = CType(Math.Round(Math.Atan(DZ / DX) * Vinkelgrad * 10.0) / 10.0, Single)

            If DX < 0.0! Then
                ' Vinkel är mellan 90 och 270 grader
                Vinkel = Vinkel + 180.0!
            ElseIf DZ < 0.0! Then
                ' Lutningsvinkel är mellan 270 och 360 grader
                Vinkel = 360.0! + Vinkel
            End If
        End If

        Return Vinkel
    End Function

End Class

Public Class clsTrnKrd

    Private m_TM(,) As Double = New Double(3, 3) {}

    ''' <summary>
    ''' Passes the cosine and sine of the angle, so L is about 1 and the matrix is a pure rotation.
    ''' </summary>
    Public Sub TrnMatGrad(ByVal grad As Single)
        Dim rad As Double
        rad = grad * Math.PI / 180
        TrnMat(CType(Math.Cos(rad), Single), CType(Math.Sin(rad), Single))
    End Sub

    Public Sub TrnMat(ByVal dx As Single, ByVal dz As Single)
        Dim L As Double
        Dim Ix As Integer
        Dim Iy As Integer

        ' dx and dz must not both be zero, as in TRNMAT. m_TM has bounds 0..3, and only 1..3 are
        ' used.
        L = Math.Sqrt(dx * dx + dz * dz)
        For Ix = 1 To 3
            For Iy = 1 To 3
                m_TM(Iy, Ix) = 0
            Next
        Next
        m_TM(1, 1) = dx / L
        m_TM(2, 2) = m_TM(1, 1)
        m_TM(1, 2) = dz / L
        m_TM(2, 1) = -m_TM(1, 2)
        m_TM(3, 3) = 1
    End Sub

    Public Sub fTrnKrdGL(ByRef x As Single, ByRef z As Single)
        ' xx holds the new x until z has used the old one. fTrnKrdLG follows the same order.
        Dim xx As Double
        ' lokalt -> global koordinatsystem
        xx = m_TM(1, 1) * x + m_TM(1, 2) * z
        z = CType(m_TM(2, 1) * x + m_TM(2, 2) * z, Single)
        x = CType(xx, Single)
    End Sub

    Public Sub fTrnKrdLG(ByRef x As Single, ByRef z As Single)
        Dim xx As Double
        ' globalt -> lokal koordinatsystem
        xx = m_TM(1, 1) * x + m_TM(2, 1) * z
        z = CType(m_TM(1, 2) * x + m_TM(2, 2) * z, Single)
        x = CType(xx, Single)
    End Sub

    Public Sub lTrnKrdGL(ByRef x As Integer, ByRef z As Integer)
        Dim fx As Single
        Dim fz As Single
        ' lokalt -> global koordinatsystem
        fx = x
        fz = z
        fTrnKrdGL(fx, fz)
        ' CInt rounds halves to even, so 2.5 becomes 2 and 3.5 becomes 4.
        x = CInt(fx)
        z = CInt(fz)
    End Sub

    Public Sub lTrnKrdLG(ByRef x As Integer, ByRef z As Integer)
        Dim fx As Single
        Dim fz As Single
        ' globalt -> lokal koordinatsystem
        fx = x
        fz = z
        fTrnKrdLG(fx, fz)
        x = CInt(fx)
        z = CInt(fz)
    End Sub

    '    ********************************************
    '    *
    '    * PUBLIC SUB Skärning( ... )
    '    *
    '    ********************************************
    '    *
    '    * Beskrivning
    '    * ~~~~~~~~~~~
    '    * Skärningen mellan två linjer
    '    *
    '    * In- och Utparametrar
    '    * ~~~~~~~~~~~~~~~~~~~~
    '    *
    '    * ret Y;N;1;2
    '    *
    Public Sub Skar(ByVal X1 As Single, ByVal Z1 As Single, ByVal X2 As Single, ByVal Z2 As Single, _
          ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, _
          ByRef XRET As Single, ByRef ZRET As Single, ByRef ret As String)
        ' Same rules as basMath.Skar: infinite lines, exact equality tests, and only "Y" or "N"
        ' returned.
        Dim lutning1 As Single
        Dim lutning2, y0iskrlin1 As Single
        Dim y0iskrlin2 As Single
        '
        ' Skärningskoordinaterna sätts = 0
        ret = "Y"
        XRET = 0
        ZRET = 0
        ' Linje 1
        If X1 = X2 Then
            ' Skär linje 1 lodrätt, linje2 behöver ev. inte beräknas
            XRET = X1
            ret = "1"
        Else
            lutning1 = (Z2 - Z1) / (X2 - X1)
            y0iskrlin1 = Z1 - lutning1 * X1
            ' Vid returvärdet "1" beräknas linje 2
        End If
        ' Linje 2
        If X3 = X4 Then
            If ret = "1" Then
                ' Linje 1 och linje 2 är vertikala, skär inte
                ret = "N"
            Else
                ' Skär linje 2, lodrätt, linje 1 beräknas
                ret = "2"
                XRET = X3
            End If
        Else
            lutning2 = (Z4 - Z3) / (X4 - X3)
            y0iskrlin2 = Z3 - lutning2 * X3
        End If
        ' Skär linje 1 & 2, båda linjerna kan beräknas om parallella
        If ret = "Y" And lutning1 = lutning2 Then
            ' Parallella linjer, skär inte
            ret = "N"
        End If
        ' Skär en linjen lodrät
        If ret = "1" Then
            ' Skär linje 1
            ZRET = lutning2 * XRET + y0iskrlin2
            ret = "Y"

        ElseIf ret = "2" Then
            ' Skär linje 2
            ZRET = lutning1 * XRET + y0iskrlin1
            ret = "Y"

        ElseIf ret = "Y" Then
            XRET = (y0iskrlin2 - y0iskrlin1) / (lutning1 - lutning2)
            ZRET = lutning1 * XRET + y0iskrlin1

        Else
            ' Skär linje 1 eller linje 2 eller skär inte
        End If
    End Sub
End Class

Friend Module basTRNKRD
    ' ********************************************
    '
    ' PUBLIC SUB TRNKRD(X, Z, TM(3,3), COMND)
    '
    ' ********************************************
    '
    ' Beskrivning
    ' ~~~~~~~~~~~
    ' Transformerar koordinaterna (X,Z), med givna
    ' Transformationsmatrisen TM(3,3) och kommando
    ' COMND
    '
    ' In- och Utparametrar
    ' ~~~~~~~~~~~~~~~~~~~~
    ' X IN/OUT (Real)
    ' Z IN/OUT (Real)
    ' TM IN (Array --> Single)
    ' COMND IN    ("LG" eller "GL")
    Public Sub TRNKRD(ByRef X As Single, ByRef Z As Single, ByRef TM(,) As Single, ByRef COMND As String)
        ' Same rules as caeMath.TRNKRD: XX keeps the new X until Z has used the old one, and "LG"
        ' applies the transpose of TM.
        Dim XX As Single

        If COMND = "GL" Then
            ' lokalt -> global koordinatsystem
            XX = TM(1, 1) * X + TM(1, 2) * Z
            Z = TM(2, 1) * X + TM(2, 2) * Z
        ElseIf COMND = "LG" Then
            ' globalt -> lokal koordinatsystem
            XX = TM(1, 1) * X + TM(2, 1) * Z
            Z = TM(1, 2) * X + TM(2, 2) * Z
        End If
        X = XX
    End Sub
End Module

Friend Module basTRNMAT
    ' ********************************************
    '
    ' PUBLIC SUB TRNMAT(DX, DZ, L, TM(3,3))
    '
    ' ********************************************
    '
    ' Beskrivning
    ' ~~~~~~~~~~~
    ' Kvoter DX/L och DZ/L ges av:
    '
    ' COS(TETA) = DX/L
    ' SIN(TETA) = DZ/L
    '
    ' (där TETA är vinkeln räknat i Z-riktningen från positiv
    '  x-axel till KRONAV vilket betyder i medurs-riktning)
    '
    ' Vektorer XI(3) och Zj(3) i KOORDINATSYSTEM (i, j, k) och
    ' VEKTORER (X, Y, Z) i KOORDINATSYSTEM (X, Y, Z) sambands-
    ' beskrivs i ALGEBRAFORM genom följande matrisekvation:
    '
    ' | Xi | | X |
    ' | Zj | = [ DX/L  DZ/L ] * | Y |
    ' | Yk | | Z |
    '
    ' [ -DZ/L  DX/L ]
    ' [ 0	 0 ]
    '
    '  ( cos(TETA)   sin(TETA) )
    ' = ( -sin(TETA)  cos(TETA) )
    '  ( 0	 0 )
    '
    ' (där [ .. ] betyder [ TM ] - Transformationsmatris)
    '
    ' In- och Utparametrar
    ' ~~~~~~~~~~~~~~~~~~~~
    '  DX, DZ	IN  (Real)
    ' L	OUT (Real)	sqrt(DX*DX+DZ*DZ)
    ' TM	OUT (Array --> Single)
    '
    Public Sub TRNMAT(ByRef DX As Single, ByRef DZ As Single, ByRef L As Single, ByRef TM(,) As Single)
        Dim ix As Integer
        Dim iz As Integer

        ' Same rules as caeMath.TRNMAT: DX and DZ must not both be zero, and TM must reach index 3
        ' in both dimensions.
        L = CType(Math.Sqrt(DX * DX + DZ * DZ), Single)
        For ix = 1 To 3
            For iz = 1 To 3
                TM(iz, ix) = 0.0!
            Next
        Next
        TM(1, 1) = DX / L
        TM(2, 2) = TM(1, 1)
        TM(1, 2) = DZ / L
        TM(2, 1) = -TM(1, 2)
        TM(3, 3) = 1.0!
    End Sub
End Module

Friend Module bas2MantExp

    ''' <summary>
    ''' Splits fValue into lMant * 10 ^ lExp with about lPrecision significant digits. Example:
    ''' 123.4 with precision 6 has Log10 2.09, so lExp is 2 + 1 - 6 = -3 and lMant is 123400. For
    ''' 0.05, lExp is -2 - 6 = -8 and lMant is 5000000. Zero gives lExp equal to -lPrecision and
    ''' lMant 0.
    ''' </summary>
    Public Sub Float2MantExp(ByRef fValue As Single, ByRef lMant As Integer, ByRef lExp As Integer, ByRef lPrecision As Integer)
        'fValue - what ever it is
        'lMant - the mantessa (signed INTEGER)
        'lExp - the exponent (signed INTEGER)
        'lPrecision - for Single(6), Double(13)
        If fValue = 0 Then
            lExp = 0
        Else
            lExp = CInt(Int(Math.Log10(Math.Abs(fValue))))
        End If
        If lExp >= 0 Then
            If fValue > 0.999 Then
                lExp = lExp + 1 - lPrecision
            Else
                lExp = lExp - lPrecision
            End If
        Else
            'lExp returns -2 for range 0.01 - 0.0999
            lExp = lExp - lPrecision
        End If
        ' CInt rounds the quotient to the nearest integer, with halves going to even.
        lMant = CInt(fValue / 10.0 ^ lExp)
    End Sub
End Module

Public Module basCyraDex
    ' Constants for parameter arrays
    Public Const MaxAntalSnitt As Integer = 200
    Public Const MaxAntalArm As Integer = 400
    Public Const MaxNdz As Integer = 500
    Public Const bExtraInfo As Boolean = False ' Shows some extra info thats not needed.
    Public Const MaxAntalArmeringsJarn As Single = 1000

    Public cyraDex As clscaeApp
    Public frm As frmMain

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread()> _
    Public Sub main()

        Application.EnableVisualStyles()
        ' cyraDex and its Construction are set up before the form is created. ShowDialog then runs
        ' the message loop until the form closes, and main returns after that.
        cyraDex = New clscaeApp()
        cyraDex.Construction.Initialize()

        frm = New frmMain()
        frm.ShowDialog()

    End Sub
End Module

'************************
'
'    Beslastning
'
Public Class clsArmering2ax

    '     Armeringstvärsnittet, endast beräkningsvärden
    Public AsokBrott As clsFlyttal
    Public AsukBrott As clsFlyttal
    Public AsokBruks As clsFlyttal
    Public AsukBruks As clsFlyttal

    '     Armeringsstänger genereras som punkter i diverse geometrisnitt
    Private m_lAntalArmKrd As Integer
    Private m_Antal As Short
    Private m_TvrTyp As Integer
    Private m_Modifierad As Boolean

    Private Sub Class_Initialize_Renamed()
        ' Class_Initialize
        AsokBrott.MaxTal = 0.999999
        AsokBrott.MinTal = 0
        AsokBrott.FormatTal = "###0"
        AsokBrott.base = 6
        AsokBrott.roundbase = 6
        AsokBrott.num = 0.000804!

        AsukBrott.MaxTal = 0.999999
        AsukBrott.MinTal = 0
        AsukBrott.FormatTal = "###0"
        AsukBrott.base = 6
        AsukBrott.roundbase = 6
        AsukBrott.num = 0.000804!

        AsokBruks.MaxTal = 0.999999
        AsokBruks.MinTal = 0
        AsokBruks.FormatTal = "###0"
        AsokBruks.base = 6
        AsokBruks.roundbase = 6
        AsokBruks.num = 0.000804!

        AsukBruks.MaxTal = 0.999999
        AsukBruks.MinTal = 0
        AsukBruks.FormatTal = "###0"
        AsukBruks.base = 6
        AsukBruks.roundbase = 6
        AsukBruks.num = 0.000804!
        ' Armeringslagerna
        m_lAntalArmKrd = 0
        m_Antal = 0
        m_TvrTyp = 0

    End Sub

    Public Sub New()
        ' Skapar instanser av subklasserna
        AsokBrott = New clsFlyttal()
        AsukBrott = New clsFlyttal()
        AsokBruks = New clsFlyttal()
        AsukBruks = New clsFlyttal()

        ' Must run after the four New statements above. It sets fields on those instances, which
        ' are Nothing before.
        Class_Initialize_Renamed()

    End Sub

    Public Property antal() As Short
        Get
            Return m_Antal
        End Get
        Set(ByVal value As Short)
            Dim N As Short

            ' Growing the count copies row 0 from the area store into the new rows m_Antal
            ' through value - 1. For example, going from 3 to 5 loads row 0 and saves it into
            ' rows 3 and 4. With no existing rows nothing is copied, and shrinking only changes
            ' the count.
            If m_Antal < value Then
                ' Nya rader får värdena från rad 0
                If m_Antal > 0 Then
                    N = m_Antal
                    ' Load replaces the four area values held in this object with row 0 before the
                    ' copies are saved.
                    Load(0)
                    For I As Integer = N To value - 1
                        Save(CShort(I))
                    Next
                End If
            End If
            m_Antal = value

        End Set
    End Property

    Public WriteOnly Property TvrTyp() As Short
        Set(ByVal value As Short)
            m_TvrTyp = value
        End Set
    End Property

    Public Sub GenLagen(ByVal iSnitt As Short)
        ' ********************************************
        ' *
        ' * PUBLIC SUB GenLagen(Short iSnitt)
        ' *
        ' ********************************************
        ' *
        ' * Beskrivning
        ' * ~~~~~~~~~~~
        ' * Generering av armeringspunkterna
        ' * i varje snitt
        ' *
        ' * In- och Utparametrar
        ' * ~~~~~~~~~~~~~~~~~~~~
        ' * iSnitt       IN (Short)
        ' *
        ' ********************************************
        Dim NdYtkrd As Integer
        Dim AsOk, AsUk As Single

        ' With a section type of 0 nothing is generated, and m_lAntalArmKrd keeps its previous
        ' value.
        If m_TvrTyp <> 0 Then
            Load(iSnitt)
            ' Generera Armeringslagen
            NdYtkrd = 1
            ' Uses the pair with the larger total area. The Bruks pair wins only when its sum is
            ' strictly larger, so ties use the Brott pair.
            If (AsokBruks.num + AsukBruks.num) > (AsokBrott.num + AsukBrott.num) Then
                AsOk = AsokBruks.num
                AsUk = AsukBruks.num
            Else
                AsOk = AsokBrott.num
                AsUk = AsukBrott.num
            End If
            basCyraDex.cyraDex.Construction.GenArmering2ax(NdYtkrd, AsOk, AsUk, m_lAntalArmKrd)
        End If

    End Sub

    Public Sub GetLagen(ByRef fYkrd() As Single, ByRef fZkrd() As Single, ByRef iAntalyz As Short)
        ' ********************************************
        ' *
        ' * PUBLIC SUB GetLagen(fYkrd() As Single, _
        ' *                     fZkrd() As Single, _
        ' *                     iAntalyz as Short
        ' *
        ' ********************************************
        ' *
        ' * Beskrivning
        ' * ~~~~~~~~~~~
        ' * Hämta armeringslagen från tvärsnittet
        ' *
        ' * In- och Utparametrar
        ' * ~~~~~~~~~~~~~~~~~~~~
        ' * fYkrd         OUT (Single)
        ' * fZkrd         OUT (Single)
        ' * iAntalyz      OUT  (Short)
        ' *
        ' ********************************************
        basCyraDex.cyraDex.Construction.Tvarsnitt.GetArmLagen(m_lAntalArmKrd, fYkrd, fZkrd)

        iAntalyz = CShort(m_lAntalArmKrd)

    End Sub

    ''' <summary>
    ''' Returns the flag and resets it. A second call returns False until Save sets it again.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Modifierad = m_Modifierad
        m_Modifierad = False
    End Function

    Public Function Changed() As Boolean
        ' VB Or does not short-circuit, so Modifierad is called on all four values every time.
        Return AsokBrott.Modifierad() Or AsukBrott.Modifierad() Or AsokBruks.Modifierad() Or AsukBruks.Modifierad()
    End Function

    ' Get indataParam and set coresponding value to flyttal
    Public Function Modifierad_SetIndataParam() As Boolean

        Dim [mod] As Boolean = Modifierad()

        ' Input data is written only when a Save has set the flag since the last read, and this
        ' read clears the flag.
        If [mod] Then SetIndataParam()

        Return [mod]
    End Function

    Public Sub SetIndataParam()
        For i As Integer = 0 To m_Antal - 1
            ' Each row is loaded into the four values first, because the calls below write
            ' whatever those values hold at that moment.
            Load(CShort(i))
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Brott_Ok_rad_Area, AsokBrott.num, i, 0)
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Brott_Uk_rad_Area, AsukBrott.num, i, 0)
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Bruks_Ok_rad_Area, AsokBruks.num, i, 0)
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Bruks_Uk_rad_Area, AsukBruks.num, i, 0)
        Next
    End Sub

    Public Sub GetIndataParam()
        For i As Integer = 0 To m_Antal - 1
            AsokBrott.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Brott_Ok_rad_Area, i, 0)
            AsukBrott.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Brott_Uk_rad_Area, i, 0)
            AsokBruks.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Bruks_Ok_rad_Area, i, 0)
            AsukBruks.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Bruks_Uk_rad_Area, i, 0)
            ' Saving row i right after reading it keeps the area store in step with the input
            ' data, row by row. The four values end up holding the last row.
            Save(CShort(i))
        Next

        ' Reading the flag clears it, so values just taken from the input data are not reported
        ' back as changes.
        Modifierad()
    End Sub

    Public Sub Save(ByVal nr As Short)
        ' ********************************************
        ' *
        ' * PUBLIC SUB Save(Short nr)
        ' *
        ' ********************************************
        ' *
        ' * Beskrivning
        ' * ~~~~~~~~~~~
        ' * Spara indataVärden
        ' *
        ' * In- och Utparametrar
        ' * ~~~~~~~~~~~~~~~~~~~~
        ' * nr        IN  (Short)
        ' *
        ' ********************************************

        Dim tAsokBruks As Single = AsokBruks.num
        Dim tAsukBruks As Single = AsukBruks.num

        ' Area rows are 1-based, so row nr is stored at nr + 1. Slot 2 holds the Bruks pair and
        ' slot 3 the Brott pair, and Load reads the same slots.
        basCyraDex.cyraDex.Construction.ArmeringsAreaYZ.ArmeringsArea2ax(nr + 1, 2, tAsokBruks, tAsukBruks, "SAVE")

        tAsokBruks = AsokBrott.num
        tAsukBruks = AsukBrott.num

        basCyraDex.cyraDex.Construction.ArmeringsAreaYZ.ArmeringsArea2ax(nr + 1, 3, tAsokBruks, tAsukBruks, "SAVE")

        ' The flag is sticky: once set, it stays set until Modifierad is read.
        m_Modifierad = Changed() Or m_Modifierad

    End Sub

    Public Sub Load(ByVal nr As Short)
        ' ********************************************
        ' *
        ' * PUBLIC SUB Load(Short nr)
        ' *
        ' ********************************************
        ' *
        ' * Beskrivning
        ' * ~~~~~~~~~~~
        ' * Läs av indataVärden
        ' *
        ' * In- och Utparametrar
        ' * ~~~~~~~~~~~~~~~~~~~~
        ' * nr        IN  (Short)
        ' *
        ' ********************************************

        Dim AsOk, AsUk As Single

        basCyraDex.cyraDex.Construction.ArmeringsAreaYZ.ArmeringsArea2ax(nr + 1, 2, AsOk, AsUk, "LOAD")

        ' Loaded values go into roundnum, not num.
        AsokBruks.roundnum = AsOk
        AsukBruks.roundnum = AsUk

        basCyraDex.cyraDex.Construction.ArmeringsAreaYZ.ArmeringsArea2ax(nr + 1, 3, AsOk, AsUk, "LOAD")
        AsokBrott.roundnum = AsOk
        AsukBrott.roundnum = AsUk

        Changed()

    End Sub
End Class
