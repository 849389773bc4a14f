' Checks and sizes a flat slab against punching shear around a column. It turns slab, load and
' reinforcement inputs into control perimeters, an eccentricity factor beta, design shear
' stresses, resistances and the shear reinforcement needed. The core Analys_Gen takes material
' values directly. The short Analys_Gen and Dim_Gen overloads read geometry from Pelare, Asx and
' Asy and convert bar spacing or bar count to and from the ratios raax and raay, using strip
' widths yasx and xasy that InitCalc must set first. Dim_Gen calls the core analysis repeatedly to
' find the ratio at which concrete resistance meets the design stress, and SetIndataParam and
' GetIndataParam copy inputs to and from the shared cyraDex parameter store.
Option Strict Off
Option Explicit On
Public Class clsConcreteULSPunching
	Public Concrete As clsConcrete
	Public Asx As clsRebar
	Public Asy As clsRebar
	Public Stirrup As New clsStirrup
	''' <summary>
	''' Set by the core Analys_Gen only when shear reinforcement is needed: rload is an equivalent
	''' loaded radius, rout the radius of the effective outer perimeter and rout_min the larger of
	''' rout less 1.5 d and rload plus 1.5 d. All three are zeroed otherwise.
	''' </summary>
	Public rload As Single
	Public rout As Single
	Public rout_min As Single
	Public Pelare As New clsPelareGS

	Public Plattjocklek As New clsFlyttal(0, 9.999, "####0", 0.2)
	Public CmattRed As New clsFlyttal(0, 9.999, "####0")
	Public KantAvstX As New clsFlyttal(0, 9.999, "####0")
    Public KantAvstY As New clsFlyttal(0, 9.999, "####0")
    Public MEdx As New clsFlyttal(-99999.9, 99999.9, "#####0.0")
	Public MEdy As New clsFlyttal(-99999.9, 99999.9, "#####0.0")
	Public VEd As New clsFlyttal(-99999.9, 99999.9, "#####0.0", 200)
	Public QEd As New clsFlyttal(-999.9, 999.9, "###0.0", 10)

	Public Cmatt As New clsFlyttal
	''' <summary>
	''' Delning values act as bar spacings and AntalJarn values as bar counts; the analysis wrapper
	''' picks one or the other per direction depending on column position and edge.
	''' </summary>
	Public Delningx As New clsHelTal(0, 9999, 100)
	Public Delningy As New clsHelTal(0, 9999, 100)
	Public AntalJarnx As New clsHelTal(0, 400, 3)
	Public AntalJarny As New clsHelTal(0, 400, 3)
    Public Dmax As New clsAlternativ
	Public Analys As New clsCheckJN
    ''' <summary>
    ''' Alpha is in degrees, since Asw_sr_gen converts it with Grd2Rad; its bounds are 20 and 90.
    ''' </summary>
    Public Alpha As New clsFlyttal(20, 90, "###0.0", 90)

	''' <summary>
	''' Strip widths set by InitCalc, over which bar counts are spread for edge and corner columns;
	''' the wrappers divide by them, so InitCalc must run before those cases.
	''' </summary>
	Public yasx As Single
	Public xasy As Single
	''' <summary>
	''' Spacing or bar count per direction: an input to the analysis wrapper and the result of the
	''' design wrapper.
	''' </summary>
	Public idelx As Single
	Public idely As Single
	
	''' <summary>
	''' Runs from New: gives Cmatt its bounds, format and a starting value of 2, limits Dmax to the
	''' characters X and Y with X as default, and switches Analys off.
	''' </summary>
	Private Sub Class_Initialize_Renamed()
		
		Cmatt.MinTal = 0
		Cmatt.MaxTal = 99.999
		Cmatt.FormatTal = "####0"
        Cmatt.num = 2
		
		Dmax.TillatnaTecken = "XY"
		Dmax.Value = "X"
		
		Analys.Value = False
	End Sub
	
    ''' <summary>
    ''' Supplies fck and fcd from Concrete and the design strength from Stirrup, then runs the
    ''' iterative design; every other argument passes straight through ByRef.
    ''' </summary>
    Public Sub Dim_Gen(ByRef alpha As Single, ByRef VEdd As Single, ByRef MEdx As Single, ByRef MEdy As Single, ByRef q As Single, ByRef Ptyp As String, ByRef PPlass As String, ByRef Pkant As String, ByRef bx As Single, ByRef by As Single, ByRef kx As Single, ByRef ky As Single, ByRef du As Single, ByRef dx As Single, ByRef dy As Single, ByRef raax As Single, ByRef raay As Single, ByRef d As Single, ByRef raa As Single, ByRef u0 As Single, ByRef u1 As Single, ByRef beta As Single, ByRef Asw_sr As Single, ByRef uoutef As Single, ByRef vEd As Single, ByRef vRdc As Single, ByRef vEdmax As Single, ByRef vRdmax As Single)
        Call Dim_Gen(Concrete.fck, Concrete.fcd, Stirrup.fyd, alpha, VEdd, MEdx, MEdy, q, Ptyp, PPlass, Pkant, bx, by, kx, ky, du, dx, dy, raax, raay, d, raa, u0, u1, beta, Asw_sr, uoutef, vEd, vRdc, vEdmax, vRdmax)
    End Sub

    ''' <summary>
    ''' Supplies the same material values as the overload above and runs one core analysis.
    ''' </summary>
    Public Sub Analys_Gen(ByRef alpha As Single, ByRef fVEd As Single, ByRef MEdx As Single, ByRef MEdy As Single, ByRef q As Single, ByRef Ptyp As String, ByRef PPlass As String, ByRef Pkant As String, ByRef bx As Single, ByRef by As Single, ByRef kx As Single, ByRef ky As Single, ByRef du As Single, ByRef dx As Single, ByRef dy As Single, ByRef raax As Single, ByRef raay As Single, ByRef d As Single, ByRef raa As Single, ByRef u0 As Single, ByRef u1 As Single, ByRef beta As Single, ByRef Asw_sr As Single, ByRef uoutef As Single, ByRef vEd As Single, ByRef vRdc As Single, ByRef vEdmax As Single, ByRef vRdmax As Single)
        Call Analys_Gen(Concrete.fck, Concrete.fcd, Stirrup.fyd, alpha, fVEd, MEdx, MEdy, q, Ptyp, PPlass, Pkant, bx, by, kx, ky, du, dx, dy, raax, raay, d, raa, u0, u1, beta, Asw_sr, uoutef, vEd, vRdc, vEdmax, vRdmax)
    End Sub

    ''' <summary>
    ''' Finds the ratio raax at which concrete punching resistance just reaches vEd. It starts at
    ''' 0.001 with raay = raax * dx / dy and calls the core analysis on each pass. If the first
    ''' guess already gives vRdc above vEd it stops; otherwise it tries 0.01 next, then steps by the
    ''' secant rule through the last two (ratio, vRdc) pairs. Each new guess is capped at 0.02, and
    ''' the loop ends when vRdc stops changing or after 31 passes.
    ''' </summary>
    Public Sub Dim_Gen(ByRef fck As Single, ByRef fcd As Single, ByRef fywd As Single, ByRef alpha As Single, ByRef fVEd As Single, ByRef MEdx As Single, ByRef MEdy As Single, ByRef q As Single, ByRef Ptyp As String, ByRef PPlass As String, ByRef Pkant As String, ByRef bx As Single, ByRef by As Single, ByRef kx As Single, ByRef ky As Single, ByRef du As Single, ByRef dx As Single, ByRef dy As Single, ByRef raax As Single, ByRef raay As Single, ByRef d As Single, ByRef raa As Single, ByRef u0 As Single, ByRef u1 As Single, ByRef beta As Single, ByRef Asw_sr As Single, ByRef uoutef As Single, ByRef vEd As Single, ByRef vRdc As Single, ByRef vEdmax As Single, ByRef vRdmax As Single)
        'Ansats för krävd andel arm
        Dim ansats As Single = 0.001
        ' ansats2 and Kontroll hold the previous guess and its vRdc, the second point of the
        ' secant.
        Dim ansats2, vRdcIter, Kontroll As Single
        Dim i, n As Integer
        ' True only until the first pass is judged; it switches the loop from the initial check
        ' into secant iteration.
        Dim FLgArmering As Boolean = True
		
        'Dimensionering
        '--------------

        n = 0
LBLIter:
        ' i stays 0 to keep looping; setting it to -1 ends the loop.
        i = 0
        raax = ansats
        ' Scaling by dx/dy keeps raax*dx equal to raay*dy; ansats 0.001, dx 0.22 and dy 0.20 give
        ' raay 0.0011.
        raay = ansats * dx / dy

        ' The core analysis overwrites raa with the capped geometric mean of raax and raay and
        ' returns the resulting resistance in vRdcIter.
        Call Analys_Gen(fck, fcd, fywd, alpha, fVEd, MEdx, MEdy, q, Ptyp, PPlass, Pkant, bx, by, kx, ky, du, dx, dy, raax, raay, d, raa, u0, u1, beta, Asw_sr, uoutef, vEd, vRdcIter, vEdmax, vRdmax)

        n = n + 1
		
        If FLgArmering = True Then
            ' Enough resistance at the starting ratio ends the search with raax left at 0.001.
            If vRdcIter > vEd Then
                i = -1
            Else
                raa = 0.01
                FLgArmering = False
            End If
        Else
            ' Equal resistance for two guesses, for example when both sit at the 0.02 cap, would
            ' make the secant step divide by zero, so the loop stops instead.
            If Math.Abs(vRdcIter - Kontroll) < 0.000001 Then
                i = -1
            Else
                ' Secant step toward vRdc = vEd: guesses 0.001 and 0.01 giving 0.40 and 0.62, with
                ' vEd 0.55, yield 0.009 / 0.22 * 0.15 + 0.001 ≈ 0.0071.
                raa = (ansats - ansats2) / (vRdcIter - Kontroll) * (vEd - Kontroll) + ansats2
            End If
        End If
		
        ' The current pair moves into the previous slot before the next guess is formed.
        ansats2 = ansats
        Kontroll = vRdcIter
        ansats = Math.Min(raa, 0.02)
        ' Loops while i is 0 and n is at most 30, so at most 31 analyses run.
        If Not (i <> 0 Or n > 30) Then GoTo LBLIter

        Debug.Print(vRdcIter & "/" & Kontroll)

        ' Only vRdc needs copying; the other ByRef outputs already hold the values from the final
        ' pass.
        vRdc = vRdcIter
		
    End Sub
	
	
	'Huvudrutin
	'----------
    Public Sub Analys_Gen(ByRef fck As Single, ByRef fcd As Single, ByRef fywd As Single, ByRef alpha As Single, ByRef fVEd As Single, ByRef MEdx As Single, ByRef MEdy As Single, ByRef q As Single, ByRef Ptyp As String, ByRef PPlass As String, ByRef Pkant As String, ByRef bx As Single, ByRef by As Single, ByRef kx As Single, ByRef ky As Single, ByRef du As Single, ByRef dx As Single, ByRef dy As Single, ByRef raax As Single, ByRef raay As Single, ByRef d As Single, ByRef raa As Single, ByRef u0 As Single, ByRef u1 As Single, ByRef beta As Single, ByRef Asw_sr As Single, ByRef uoutef As Single, ByRef vEd As Single, ByRef vRdc As Single, ByRef vEdmax As Single, ByRef vRdmax As Single)
		' For one pair of ratios, computes mean depth, eccentricities, reduced column load,
		' perimeters u0 and u1 and beta. It then derives the stresses at both perimeters, the
		' concrete resistance, the limit vRdmax and, if needed, the shear reinforcement. Results
		' leave through the ByRef arguments and the fields rload, rout and rout_min.
		Dim VEdred As Single
		Dim vRdmax_Fak As Single
		' No normal stress is applied, so the 0.1 * Sigmacp terms in vRdc_gen add nothing.
		Dim Sigmacp As Single = 0

        d = (dx + dy) / 2
        ' Eccentricity is moment over shear with the sign dropped; MEdx 40 with fVEd 400 gives ex
        ' 0.1. fVEd must be nonzero.
        Dim ex As Single = Math.Abs(MEdx) / fVEd
        Dim ey As Single = Math.Abs(MEdy) / fVEd

        ' Removes the distributed load q acting over the bx by column area from the column force.
        VEdred = fVEd - q * bx * by

        Call Param_gen(Ptyp, PPlass, Pkant, bx, by, kx, ky, ex, ey, d, u0, u1, beta)

        ' CmattRed shortens only the control perimeter; u0 at the column face stays whole.
        u1 = u1 - du

        ' Stress is beta times load over perimeter times depth; vEdmax uses the column-face
        ' perimeter and vEd the control perimeter.
        vEdmax = beta * VEdred / (u0 * d)
        vEd = beta * VEdred / (u1 * d)

        ' raax 0.004 and raay 0.009 give raa 0.006.
        raa = Math.Min(Math.Sqrt(raax * raay), 0.02)
        vRdc = vRdc_gen(raa, fck, Sigmacp, d)

        ' fck 30 gives 0.6 * 0.88 = 0.528.
        vRdmax_Fak = 0.6 * (1 - fck / 250)

        ' The Swedish and Norwegian branches also cap vRdmax by 1.6 vRdc scaled by u1/u0, the
        ' Norwegian one with 0.4 instead of 0.5 and dividing by beta; any other setting uses only
        ' the 0.5 * factor * fcd term.
        If clsEcNad.NadSweden Then
            vRdmax = Math.Min(0.5 * vRdmax_Fak * fcd, 1.6 * vRdc * u1 / u0)
        ElseIf clsEcNad.NadNorway Then
            vRdmax = Math.Min(0.4 * vRdmax_Fak * fcd, 1.6 * vRdc * u1 / (beta * u0))
        Else
            vRdmax = 0.5 * vRdmax_Fak * fcd
        End If

        If vEd > vRdc Then
            If Ptyp = "R" Then
                ' Radius of a circle with the same area as the rectangle; a circular column uses
                ' bx directly.
                rload = Math.Sqrt(bx * by / Math.PI)
            Else
                rload = bx
            End If
            ' Perimeter length at which concrete alone carries beta times the load; it uses the
            ' full fVEd, not VEdred.
            uoutef = beta * fVEd / (vRdc * d)
            rout = uoutef / (2 * Math.PI)
            ' rout 1.2, d 0.2 and rload 0.25 give max(0.9, 0.55) = 0.9.
            rout_min = Math.Max(rout - 1.5 * d, rload + 1.5 * d)
            Asw_sr = Asw_sr_gen(vEd, vRdc, fywd, d, u1, alpha, rload, rout_min)
        Else
            ' Zeroing here keeps values from an earlier call from lingering in the outputs and
            ' fields.
            Asw_sr = 0
            uoutef = 0
            rout = 0
            rout_min = 0
        End If

    End Sub
	
	
    'Beräkning av beräkningshållfasthet i tvärkraft vRdc (EC2 6.2.2)
    '-----------------------------------
    Public Function vRdc_gen(ByRef raa As Single, ByRef fck As Single, ByRef Sigmacp As Single, ByRef d As Single) As Single
        ' Takes the larger of 0.12 k (100 raa fck)^(1/3) and the minimum 0.035 sqrt(k^3 fck), each
        ' plus 0.1 Sigmacp. k is 1 + sqrt(0.2 / d) limited to 2, so any d at or below 0.2 gives k
        ' 2. With d 0.2, fck 30 and raa 0.01 the first term is about 0.746 against a minimum of
        ' about 0.542, giving 0.746.
        Dim k As Single
        Dim vmin As Single
        Dim cvrd_left = CType(0.12, Single)
        Dim vrd_min_Fak As Single

        ' Used as the cube-root exponent, not as a factor.
        vrd_min_Fak = 1 / 3

        k = Math.Min(1 + Math.Sqrt(0.2 / d), 2)
        vmin = CType(0.035 * Math.Sqrt((k ^ 3) * fck), Single)
        vRdc_gen = Math.Max(cvrd_left * k * (100 * raa * fck) ^ vrd_min_Fak + 0.1 * Sigmacp, vmin + 0.1 * Sigmacp)

    End Function
	
    'Beräkning av krävd andel skjuvarmering
    '----------------------------------
    Public Function Asw_sr_gen(ByRef vEd As Single, ByRef vRdc As Single, ByRef fywd As Single, ByRef d As Single, ByRef u1 As Single, ByRef alpha As Single) As Single
        ' Reinforcement from the stress left after 0.75 vRdc, times u1, over 1.5 times the
        ' effective steel strength and sin(alpha). The effective strength is 250 + 250 d capped at
        ' fywd, so d 0.2 gives 300.
        Dim Fywdeff, k_vinkel As Single

        Fywdeff = Math.Min(250 + 250 * d, fywd)

        ' alpha arrives in degrees.
        k_vinkel = basMathVinklar.Grd2Rad(alpha)
        Asw_sr_gen = (vEd - 0.75 * vRdc) * u1 / (1.5 * Fywdeff * Math.Sin(k_vinkel))

    End Function

    ''' <summary>
    ''' Same as the overload above but multiplied by the radial length rout_min - rload; this is the
    ''' overload the core analysis calls.
    ''' </summary>
    Public Function Asw_sr_gen(ByRef vEd As Single, ByRef vRdc As Single, ByRef fywd As Single, ByRef d As Single, ByRef u1 As Single, ByRef alpha As Single, ByRef rload As Single, ByRef rout_min As Single) As Single
        Dim k_vinkel, Fywdeff As Single
        Fywdeff = Math.Min(250 + 250 * d, fywd)

        k_vinkel = basMathVinklar.Grd2Rad(alpha)
        Asw_sr_gen = (vEd - 0.75 * vRdc) * (rout_min - rload) * u1 / (1.5 * Fywdeff * Math.Sin(k_vinkel))

    End Function

	
    'Beräkning av grundparametrar u0, u1 och beta
    '----------------------------------
    Public Sub Param_gen(ByRef Ptyp As String, ByRef PPlass As String, ByRef Pkant As String, ByRef bx As Single, ByRef by As Single, ByRef kx As Single, ByRef ky As Single, ByRef ex As Single, ByRef ey As Single, ByRef d As Single, ByRef u0 As Single, ByRef u1 As Single, ByRef beta As Single)

        If PPlass = "I" Then 'Innerpelare
            If Ptyp = "R" Then 'rektangulalär
                u0 = 2 * (bx + by)
                ' Perimeter plus corners rounded at radius 2d: bx 0.4, by 0.4 and d 0.2 give 1.6 +
                ' 2.51 = 4.11.
                u1 = CType(2 * (bx + by) + 4 * Math.PI * d, Single)
                ' When both eccentricities are zero the last branch runs with ey 0, which gives
                ' beta 1.
                If (ex > 0) And (ey > 0) Then
                    'Omsl. i två riktningar, Formel 6.38 EC2
                    beta = CType(1 + 1.8 * Math.Sqrt((ey / (bx + 4 * d)) ^ 2 + (ex / (by + 4 * d)) ^ 2), Single)
                ElseIf ex > 0 Then
                    'Omsl. i en riktning, EY=0
                    beta = Beta_rekt_inner_pelare(ex, u1, bx, by, d)
                Else
                    'Omsulning EY<>0
                    beta = Beta_rekt_inner_pelare(ey, u1, by, bx, d)
                End If
            Else 'cirkulär
                u0 = CType(Math.PI * bx, Single)
                ' Circle 2d beyond the face, with bx taken as the diameter.
                u1 = CType(2 * Math.PI * (2 * d + bx / 2), Single)
                beta = CType(1 + 1.8849555921538759 * Math.Sqrt(ex ^ 2 + ey ^ 2) / (bx + 4 * d), Single)
 
            End If
		
        ElseIf PPlass = "K" Then 'Kantpelare
            If Ptyp = "R" Then 'rektangulär
                ' With Pkant X, by is passed as c1 and bx as c2 together with ey; otherwise bx, by
                ' and ex are passed in that order.
                If Pkant = "X" Then
                    '--- Kantpelare mot randavstånd kx
                    u0 = CType(u0_rekt_kant_pelare(by, bx, d), Single)
                    u1 = CType(u1_rekt_kant_pelare(by, bx, d), Single)
                    beta = Beta_rekt_kant_pelare(ey, u1, by, bx, d)
                Else
                    '--- Kantpelare mot randavstånd ky
                    u0 = CType(u0_rekt_kant_pelare(bx, by, d), Single)
                    u1 = CType(u1_rekt_kant_pelare(bx, by, d), Single)
                    beta = Beta_rekt_kant_pelare(ex, u1, bx, by, d)
                End If
            Else 'cirkulär
                u0 = CType(u0_cirkular_kant_pelare(bx, d), Single)
                u1 = CType(u1_cirkular_kant_pelare(bx, d), Single)
                ' Circular edge columns get the same perimeters for either edge; only the
                ' eccentricity changes.
                If Pkant = "X" Then
                    beta = Beta_cirkular_kant_pelare(ey, u1, bx, d)
                Else
                    beta = Beta_cirkular_kant_pelare(ex, u1, bx, d)
                End If
            End If

        ElseIf PPlass = "H" Then 'Hörnpelare
            ' Corner columns ignore Ptyp and both eccentricities, so beta depends only on
            ' geometry.
            u1 = CType(u1_rekt_horn_pelare(bx, by, d), Single)
            u0 = CType(u0_rekt_horn_pelare(bx, by, d), Single)
            beta = Beta_rekt_horn_pelare(u1, bx, by, d)
        End If
	End Sub
	
	' Rektangulär innerpelare fomel 6.39 EC2
	Function Beta_rekt_inner_pelare(ByRef e As Single, ByRef u1 As Single, ByRef c1 As Single, ByRef c2 As Single, ByRef d As Single) As Object
		' Beta is 1 + k e u1 / W, with W the geometry term built here. c1 is the side along e,
		' which is why Param_gen swaps bx and by when passing ey.
		Dim temp As Single
		
		temp = CType(c1 ^ 2 / 2 + c1 * c2 + 4 * c2 * d + 16 * d ^ 2 + 2 * Math.PI * d * c1, Single)
		
		Beta_rekt_inner_pelare = 1 + k_table61(c1, c2) * e * u1 / temp
	End Function
	
	' Rektangulär kantpelare formel 6.40 EC2
	Function Beta_rekt_kant_pelare(ByRef epar As Single, ByRef u1 As Single, ByRef c1 As Single, ByRef c2 As Single, ByRef d As Single) As Object
		' u1 over the reduced perimeter temp1, plus an eccentricity term with k looked up for c1
		' over 2 c2; with epar 0 only u1 / temp1 remains.
		Dim temp1, temp2 As Single
		
		temp1 = CType(2 * Math.Min(1.5 * d, 0.5 * c1) + c2 + 2 * Math.PI * d, Single)
		temp2 = CType(c2 ^ 2 / 4 + c1 * c2 + 4 * c1 * d + 8 * d ^ 2 + Math.PI * d * c2, Single)
		
		Beta_rekt_kant_pelare = u1 / temp1 + k_table61(c1, 2 * c2) * u1 / temp2 * epar
	End Function
	
	' Rektangulär kantpelare "U" Formel 6.40 EC2
	Function u1_rekt_kant_pelare(ByRef c1 As Single, ByRef c2 As Single, ByRef d As Single) As Object
		u1_rekt_kant_pelare = c2 + 2 * c1 + 2 * Math.PI * d
	End Function
	
	' Rektangulär kantpelare "U" Formel 6.40 EC2
	Function u0_rekt_kant_pelare(ByRef c1 As Single, ByRef c2 As Single, ByRef d As Single) As Object
		' c1 0.4, c2 0.3 and d 0.2 give min(0.9, 1.1) = 0.9.
		u0_rekt_kant_pelare = Math.Min(c2 + 3 * d, c2 + 2 * c1)
	End Function
	
	' Cirkulär kantpelare formel 6.41 EC2
	Function Beta_cirkular_kant_pelare(ByRef epar As Single, ByRef u1 As Single, ByRef c1 As Single, ByRef d As Single) As Object
		Dim temp1, temp2, c2 As Single
		
		' Treats the circle as a square of side c1 so that the rectangular edge formula can be
		' reused.
		c2 = c1
		temp1 = CType(2 * Math.Min(1.5 * d, 0.5 * c1) + c2 + 2 * Math.PI * d, Single)
		temp2 = CType(c2 ^ 2 / 4 + c1 * c2 + 4 * c1 * d + 8 * d ^ 2 + Math.PI * d * c2, Single)
		
		Beta_cirkular_kant_pelare = u1 / temp1 + k_table61(c1, 2 * c2) * u1 / temp2 * epar
	End Function
	
	Function u1_cirkular_kant_pelare(ByRef c1 As Single, ByRef d As Single) As Object
		' 2 * c1 / 2 equals c1.
		u1_cirkular_kant_pelare = 2 * c1 / 2 + Math.PI * (2 * d + c1 / 2)
	End Function
	
	Function u0_cirkular_kant_pelare(ByRef c1 As Single, ByRef d As Single) As Object
		u0_cirkular_kant_pelare = Math.Min(c1 + 3 * d, 2 * c1 / 2 + Math.PI * c1 / 2)
	End Function
	
	'Rektangulär hörnpelare formel 6.42 EC2
	Function Beta_rekt_horn_pelare(ByRef u1 As Single, ByRef c1 As Single, ByRef c2 As Single, ByRef d As Single) As Object
		Dim temp As Single
		
		' Each side contributes at most 1.5 d: c1 0.4, c2 0.5 and d 0.2 give 0.2 + 0.25 + 0.628 =
		' 1.078.
		temp = CType(Math.Min(1.5 * d, 0.5 * c1) + Math.Min(1.5 * d, 0.5 * c2) + Math.PI * d, Single)
		Beta_rekt_horn_pelare = u1 / temp
	End Function
	
	Function u1_rekt_horn_pelare(ByRef c1 As Single, ByRef c2 As Single, ByRef d As Single) As Object
		u1_rekt_horn_pelare = c1 + c2 + Math.PI * d
	End Function
	
	Function u0_rekt_horn_pelare(ByRef c1 As Single, ByRef c2 As Single, ByRef d As Single) As Object
		u0_rekt_horn_pelare = Math.Min(3 * d, c1 + c2)
	End Function
	
	'Tabell 6.1
	Function k_table61(ByRef c1 As Single, ByRef c2 As Single) As Object
		' Linear interpolation in c1/c2 through 0.45 at 0.5, 0.6 at 1, 0.7 at 2 and 0.8 at 3, flat
		' beyond both ends; a ratio of 1.5 gives 0.65.
		Dim form As Single
		
		form = c1 / c2
		
		If form < 0.5 Then
			k_table61 = 0.45
		ElseIf form < 1 Then 
			k_table61 = 0.45 + (0.6 - 0.45) / (1 - 0.5) * (form - 0.5)
		ElseIf form < 2 Then 
			k_table61 = 0.6 + (0.7 - 0.6) / (2 - 1) * (form - 1)
		ElseIf form < 3 Then 
			k_table61 = 0.7 + (0.8 - 0.7) / (3 - 2) * (form - 2)
		Else
			k_table61 = 0.8
		End If
		
	End Function
	
	'Skjuvarmering
	'----------------------
    Public Sub Skjuvarm_gen(ByVal cPplass As String, ByVal cPkant As String, ByVal fbx As Single, ByVal fby As Single, ByVal asbyg As Single, ByVal uoutef As Single, ByVal Asw_sr As Single, ByRef diamuoutef As Single, ByRef antalskarx As Single, ByRef antalskary As Single)

        ' Turns uoutef into a diameter, then shares Asw_sr between x and y in proportion to the
        ' length from the column face out to that diameter, divided by the unit area asbyg.
        ' Interior columns get half each way. Edge columns get two thirds and one third, using
        ' half the diameter on the one-third side, and corners get half each using half the
        ' diameter. Other positions leave the counts unchanged.
        diamuoutef = CType(uoutef / Math.PI, Single)

        If cPplass = "I" Then 'Innerpelare
            antalskarx = 1 / 2 * Asw_sr * (diamuoutef - fbx) / asbyg
            antalskary = 1 / 2 * Asw_sr * (diamuoutef - fby) / asbyg
        ElseIf cPplass = "K" Then 'Kantpelare
            If cPkant = "X" Then
                antalskarx = 2 / 3 * Asw_sr * (diamuoutef - fbx) / asbyg
                antalskary = 1 / 3 * Asw_sr * (diamuoutef / 2 - fby) / asbyg
            Else
                antalskarx = 1 / 3 * Asw_sr * (diamuoutef / 2 - fbx) / asbyg
                antalskary = 2 / 3 * Asw_sr * (diamuoutef - fby) / asbyg
            End If
        ElseIf cPplass = "H" Then 'Hörnpelare
            antalskarx = 1 / 2 * Asw_sr * (diamuoutef / 2 - fbx) / asbyg
            antalskary = 1 / 2 * Asw_sr * (diamuoutef / 2 - fby) / asbyg
        End If

    End Sub
	
    ''' <summary>
    ''' The defaults in Class_Initialize_Renamed are applied after the field initialisers have run.
    ''' </summary>
    Public Sub New()

        MyBase.New()
        Call Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Writes each input to the shared parameter store under its own key, then lets Pelare write
    ''' its own; the keys must match those read in GetIndataParam.
    ''' </summary>
    Public Sub SetIndataParam()

        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Analys, Analys.ValueJN, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_Cmatt, Cmatt.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_CmattRed, CmattRed.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_rad_DelningX, Delningx.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_rad_DelningY, Delningy.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_rad_AntalJarnX, AntalJarnx.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_rad_AntalJarnY, AntalJarny.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_Dmax, Dmax.Value, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_Alpha, Alpha.num, 0, 0)

        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_KantAvstX, KantAvstX.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_KantAvstY, KantAvstY.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_Plattjocklek, Plattjocklek.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_SMX, MEdx.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_SMY, MEdy.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_SQ, QEd.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_SV, VEd.num, 0, 0)
        Pelare.SetIndataParam()

    End Sub
    ''' <summary>
    ''' Reads back the keys written by SetIndataParam, with Pelare restoring its own inputs last.
    ''' </summary>
    Public Sub GetIndataParam()

        Analys.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Analys, 0, 0)
        Cmatt.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_Cmatt, 0, 0), Single)
        CmattRed.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_CmattRed, 0, 0), Single)
        Delningx.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_rad_DelningX, 0, 0), Integer)
        Delningy.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_rad_DelningY, 0, 0), Integer)
        AntalJarnx.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_rad_AntalJarnX, 0, 0), Integer)
        AntalJarny.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_rad_AntalJarnY, 0, 0), Integer)
        Dmax.Value = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_Dmax, 0, 0)
        Alpha.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_Alpha, 0, 0), Single)

        KantAvstX.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_KantAvstX, 0, 0), Single)
        KantAvstY.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_KantAvstY, 0, 0), Single)
        Plattjocklek.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_Plattjocklek, 0, 0), Single)
		MEdx.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_SMX, 0, 0), Single)
		MEdy.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_SMY, 0, 0), Single)
		QEd.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_SQ, 0, 0), Single)
		VEd.num = CType(basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_SV, 0, 0), Single)
        Pelare.GetIndataParam()
    End Sub

    Public Function Modifierad() As Boolean
        ' Or does not short-circuit, so every Modifierad property is read even after one returns
        ' True.
        Modifierad = Pelare.Modifierad Or Plattjocklek.Modifierad Or CmattRed.Modifierad Or KantAvstX.Modifierad Or KantAvstY.Modifierad Or MEdx.Modifierad Or MEdy.Modifierad Or VEd.Modifierad Or QEd.Modifierad Or Cmatt.Modifierad Or Delningx.Modifierad Or Delningy.Modifierad Or AntalJarnx.Modifierad Or AntalJarny.Modifierad Or Dmax.Modifierad Or Alpha.Modifierad Or Analys.Modifierad
    End Function

    ''' <summary>
    ''' Must be called with d before either wrapper handles an edge or corner column. Interior
    ''' widths are the side plus 6d, so by 0.4 with d 0.2 gives 1.6. Positions other than I, K and H
    ''' leave both widths unchanged.
    ''' </summary>
    Public Sub InitCalc(d As Single)

        If Pelare.Plassering.Value = "I" Then 'Innerpelare
            yasx = Pelare.by.num + 6 * d
            xasy = Pelare.bx.num + 6 * d
        ElseIf Pelare.Plassering.Value = "K" Then 'Kantpelare
            If Pelare.Kant.Value = "X" Then
                '--- Kantpelare mot randavstånd kx
                yasx = Pelare.by.num + 3 * d
                ' Along the edge direction the width adds the edge distance KantAvstY instead of a
                ' multiple of d.
                xasy = Pelare.bx.num + Pelare.by.num + KantAvstY.num
            Else
                '--- Kantpelare mot randavstånd ky
                yasx = Pelare.by.num + Pelare.bx.num + KantAvstX.num
                xasy = Pelare.bx.num + 3 * d
            End If
        ElseIf Pelare.Plassering.Value = "H" Then 'Hörnpelare

            ' Corner widths combine one full side with half of the other.
            yasx = Pelare.bx.num + Pelare.by.num / 2
            xasy = Pelare.by.num + Pelare.bx.num / 2
        End If
    End Sub

    ''' <summary>
    ''' Gathers geometry and materials from the fields and runs the iterative design with Asx.d and
    ''' Asy.d as dx and dy. It then converts the ratios it finds into a spacing or a bar count per
    ''' direction.
    ''' </summary>
    Public Sub Dim_Gen(ByRef VEdd As Single, ByRef MEdx As Single, ByRef MEdy As Single, ByRef q As Single, ByRef raax As Single, ByRef raay As Single, ByRef d As Single, ByRef raa As Single, ByRef u0 As Single, ByRef u1 As Single, ByRef beta As Single, ByRef Asw_sr As Single, ByRef uoutef As Single, ByRef vEd As Single, ByRef vRdc As Single, ByRef vEdmax As Single, ByRef vRdmax As Single)

        Dim Ptyp, PPlass, Pkant As String
        Dim bx, by, kx, ky, du, asdx, asdy As Single

        ' Materialegenskaper
        Dim fck As Single = Concrete.fck
        Dim fcd As Single = Concrete.fcd
        Dim fywd As Single = Stirrup.fyd

        Ptyp = Pelare.Typ.Value
        PPlass = Pelare.Plassering.Value
        Pkant = Pelare.Kant.Value
        bx = Pelare.bx.num
        by = Pelare.by.num
        du = CmattRed.num
        ky = KantAvstY.num
        kx = KantAvstX.num

        ' Area of one bar from its diameter fi; fi 16 gives about 201.
        asdx = CType(System.Math.PI * Asx.fi ^ 2 / 4, Single)
        asdy = CType(System.Math.PI * Asy.fi ^ 2 / 4, Single)

        Dim alpha1 As Single = Alpha.num

        Call Dim_Gen(fck, fcd, fywd, alpha1, VEdd, MEdx, MEdy, q, Ptyp, PPlass, Pkant, bx, by, kx, ky, du, Asx.d, Asy.d, raax, raay, d, raa, u0, u1, beta, Asw_sr, uoutef, vEd, vRdc, vEdmax, vRdmax)

        ' alpha travels ByRef through the core routines, so any change comes back into Alpha
        ' through alpha1.
        Alpha.num = alpha1

        ' Interior columns, and x for an X edge, get a spacing: 1000 divided by bars per unit
        ' width, raax * Asx.d / asdx, so 5 bars give 200.
        If PPlass = "I" Or (PPlass = "K" And Pkant = "X") Then
            idelx = 1000 / (raax * Asx.d / asdx)
        ElseIf PPlass = "K" Then
            ' Other cases get a bar count over the strip yasx. Adding 0.99 before rounding pushes
            ' the count up, so 3.2 becomes 4 and an exact 3.0 also becomes 4.
            idelx = System.Math.Round(raax * Asx.d * yasx / asdx + 0.99)
        ElseIf PPlass = "H" Then
            idelx = System.Math.Round(raax * Asx.d * yasx / asdx + 0.99)
        End If

        If PPlass = "I" Or (PPlass = "K" And Pkant = "Y") Then
            idely = 1000 / (raay * Asy.d / asdy)
        ElseIf PPlass = "K" Then
            idely = System.Math.Round(raay * Asy.d * xasy / asdy + 0.99)
        ElseIf PPlass = "H" Then
            idely = System.Math.Round(raay * Asy.d * xasy / asdy + 0.99)
        End If

    End Sub

    ''' <summary>
    ''' Inverse of the design wrapper: takes the entered spacing or bar count per direction, turns
    ''' each into a ratio, and runs one core analysis.
    ''' </summary>
    Public Sub Analys_Gen(ByRef fVEd As Single, ByRef MEdx As Single, ByRef MEdy As Single, ByRef q As Single, ByRef raax As Single, ByRef raay As Single, ByRef d As Single, ByRef raa As Single, ByRef u0 As Single, ByRef u1 As Single, ByRef beta As Single, ByRef Asw_sr As Single, ByRef uoutef As Single, ByRef vEd As Single, ByRef vRdc As Single, ByRef vEdmax As Single, ByRef vRdmax As Single)


        Dim Ptyp, PPlass, Pkant As String
        Dim bx, by, kx, ky, du, asdx, asdy As Single

        ' Materialegenskaper
        Dim fck As Single = Concrete.fck
        Dim fcd As Single = Concrete.fcd
        Dim fywd As Single = Stirrup.fyd

        Ptyp = Pelare.Typ.Value
        PPlass = Pelare.Plassering.Value
        Pkant = Pelare.Kant.Value
        bx = Pelare.bx.num
        by = Pelare.by.num
        du = CmattRed.num
        ky = KantAvstY.num
        kx = KantAvstX.num

        asdx = CType(System.Math.PI * Asx.fi ^ 2 / 4, Single)
        asdy = CType(System.Math.PI * Asy.fi ^ 2 / 4, Single)

        ' Interior uses spacings both ways; an X edge uses spacing in x and a count in y; any
        ' other edge uses a count in x and spacing in y; a corner uses counts both ways.
        Select Case Pelare.Plassering.Value
            Case "I"
                idelx = Delningx.num
                idely = Delningy.num

            Case "K"
                If Pelare.Kant.Value = "X" Then
                    idelx = Delningx.num
                    idely = AntalJarny.num
                Else
                    idelx = AntalJarnx.num
                    idely = Delningy.num
                End If

            Case "H"
                idelx = AntalJarnx.num
                idely = AntalJarny.num
        End Select

        If PPlass = "I" Or (PPlass = "K" And Pkant = "X") Then
            ' Reverses the design conversion: bars per unit width, asdx * 1000 / idelx, divided by
            ' the depth.
            raax = asdx * 1000 / idelx / Asx.d
        ElseIf PPlass = "K" Then
            ' Bar count times bar area, spread over the strip width yasx and the depth.
            raax = idelx * asdx / (yasx * Asx.d)
        ElseIf PPlass = "H" Then
            raax = idelx * asdx / (yasx * Asx.d)
        End If

        If PPlass = "I" Or (PPlass = "K" And Pkant = "Y") Then
            raay = asdy * 1000 / idely / Asy.d
        ElseIf PPlass = "K" Then
            raay = idely * asdy / (xasy * Asy.d)
        ElseIf PPlass = "H" Then
            raay = idely * asdy / (xasy * Asy.d)
        End If

        Dim alpha1 As Single = Alpha.num

        Call Analys_Gen(fck, fcd, fywd, alpha1, fVEd, MEdx, MEdy, q, Ptyp, PPlass, Pkant, bx, by, kx, ky, du, Asx.d, Asy.d, raax, raay, d, raa, u0, u1, beta, Asw_sr, uoutef, vEd, vRdc, vEdmax, vRdmax)

        Alpha.num = alpha1

    End Sub

End Class
