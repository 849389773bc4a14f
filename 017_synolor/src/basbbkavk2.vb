Module basbbkavk2

    ''' <summary>
    ''' Collects, in ascending parameter order, every point where the curve meets one of the levels
    ''' ONSKAD(1..NONSK) inside [A,B]. NSKAR is reset first, so results never carry over between
    ''' calls. SKAR and SNIVA must have room for all crossings; nothing here checks their bounds.
    ''' </summary>
    Public Sub ARMERA(ByRef KURVA As Integer, ByRef NSEGM As Integer, ByRef A As Single, ByRef B As Single, ByRef ONSKAD() As Single, ByRef NONSK As Integer, ByRef SNIVA() As Single, ByRef SKAR() As Single, ByRef NSKAR As Integer)
        '****************************************************************************/
        '*                                                                          */
        '*    Syftet: Att bestämma kurvans skärningar med önskade nivåer            */
        '*    ---------------------------------------------------------------       */
        '*                                                                          */
        '*    Bestämningen sker i de delintervall som erhållits genom uppskärning   */
        '*    med uppskäraren begränsad till avsnittet [A,B].                       */
        '*                                                                          */
        '*    Inparametrar och deras innehåll:                                      */
        '*    ----------------------------                                          */
        '*    KURVA   : Kurvnr                                                      */
        '*    NSEGM   : Antal delintervall                                          */
        '*    A       : 1:a uppskärarparametern                                     */
        '*    B       : 2:a uppskärarparametern                                     */
        '*    ONSKAD  : Fältet innehåller de önskade nivåerna                       */
        '*    NONSK   : Antalet önskade nivåer                                      */
        '*                                                                          */
        '*    Utparametrar:                                                         */
        '*    --------------                                                        */
        '*    SNIVA   : Fältet innehåller nivåer direkt svarande mot                */
        '*              sökta skärningspunkter                                      */
        '*    SKAR    : Fältet innehåller uppskärarparametervärdena                 */
        '*    NSKAR   : Antalet skärningspunkter                                    */
        '*                                                                          */
        '*    Användande rutiner:                                                   */
        '*    -------------------                                                   */
        '*    YPOLY, ZERPOL                                                         */
        '****************************************************************************/

        '******************************* DEKLARATIONER ******************************
        Dim I, J, K, L, IANT, KOSID As Integer
        ' XB has room for three cubic roots plus the endpoint crossing added in step B.
        Dim RB(4), XB(4) As Single
        Dim NIVA, MDLSP, SP, KAPPA, YH, YB, MITT, Y0, DY0, Q1, Q2, YKONTR, FSBEN, LSBEN As Single
        Dim GILTIG As Boolean
        Const TOL As Single = 0.001
        '*    TOLERANSVÄRDE FÖR SKÄRNING MED UNDERGRÄNS

        '******************************* INLEDNINGAR ********************************
        NSKAR = 0
        For I = 1 To NSEGM                                       'Loop for segments
            ' YB fills several output slots that are not used; its value is set again at step B
            ' before it is read.
            clsFrame.SectionForces.load(KURVA, I, MITT, KAPPA, YB, DY0, Y0, YB, YB, Q1, Q2, YB, YB, YKONTR)
            ' FSBEN and LSBEN give the part of [A,B] inside this segment in local terms, 0 to
            ' KAPPA. Example: MITT 10, KAPPA 5, A 12, B 20 give 2 to 5.
            FSBEN = System.Math.Max(0, A - MITT)
            '
            '==============intervallet ej endast en punkt==================
            '
            GILTIG = True
            ' The segment ends at or before A, so there is nothing to search.
            If FSBEN >= KAPPA Then GILTIG = False
            LSBEN = System.Math.Min(KAPPA, B - MITT)
            ' This leaves the whole routine, not just this segment, so every later segment is
            ' treated as past B too.
            If LSBEN <= 0 Then Exit Sub                          'avsnittet [A,B] är passerat

            If GILTIG Then
                '****************************************************************************
                '*            START AV STRUKTOGRAM                                          */
                '****************************************************************************

                MDLSP = clsExtremMaxMin.Min_Get(KURVA, I)
                SP = clsExtremMaxMin.Max_Get(KURVA, I)

                For K = 1 To NONSK
                    NIVA = ONSKAD(K)                               'LOOP FOR LEVELS
                    ' TOL widens the segment extremes so that a level which only touches a minimum
                    ' or maximum is still searched.
                    If MDLSP - TOL <= NIVA And NIVA <= SP + TOL Then 'only try if level within extremas

                        '******************************* STEG (A)  *********************************
                        '*   ÄNDRA SLUTPUNKTSFUNKTIONEN TILL ARMERAD POL
                        '*   SÖK NOLLSTÄLLEN TILL POLYNOMET I DEN NYA SLUTPUNKTSFUNKTIONEN
                        RB(1) = Y0 - NIVA          ' DEN ÄNDRADE SLUTPUNKTSFUNKTIONEN
                        ' Cubic in local x: Y0 + DY0 x - Q1/2 x² - (Q2-Q1)/(6 KAPPA) x³, shifted
                        ' down by NIVA so its zeros are the crossings. Its second derivative runs
                        ' linearly from -Q1 at x=0 to -Q2 at x=KAPPA.
                        RB(2) = DY0
                        RB(3) = -Q1 / 2
                        ' GILTIG implies KAPPA > FSBEN >= 0, so this division never sees zero.
                        RB(4) = -(Q2 - Q1) / (6 * KAPPA)

                        caeMath.ZERPOL(RB, 3, XB, IANT)                      'POL NOLLSTÄLLEN

                        '******************************* STEG (B)  *********************************
                        '* UNDERSÖK OM NIVA BERÖRAR SLUTPUNKTEN
                        '*****************************************************************************
                        RB(1) = Y0

                        ' Setting RB(1) back to Y0 gives the unshifted curve, so YB is the curve
                        ' value at the segment end.
                        YB = caeMath.YPOLY(KAPPA, RB, 3)             'SLUTPUNKTSFUNKTIONENS VÄRDE I SLUTPUNKTEN
                        ' The range from YB to YB - YKONTR is treated as a step at the end, and
                        ' any level inside it counts as a crossing at KAPPA. Min and Max make this
                        ' work for either sign of YKONTR.
                        If System.Math.Min(YB, YB - YKONTR) <= NIVA And NIVA <= System.Math.Max(YB, YB - YKONTR) Then 'Nivån berör slutpunkten
                            IANT = IANT + 1
                            XB(IANT) = KAPPA             ' skär i slutpunkten
                        End If

                        '******************************* STEG (C)  ********************************
                        '*   BEHANDLING AV SKÄRNINGARNA
                        For J = 1 To IANT                             'Loopa över lista av skärningar

                            ' Roots outside this segment's slice of [A,B], widened by TOL, are
                            ' ignored.
                            If (FSBEN - TOL <= XB(J)) And (XB(J) <= LSBEN + TOL) Then
                                ' Converts the local root to the absolute parameter.
                                YH = MITT + XB(J)
                                KOSID = NSKAR + 1
                                ' Finds the first stored crossing strictly greater than YH. Equal
                                ' values stay ahead of it, so ties keep their arrival order.
                                For L = 1 To NSKAR                ' Korrekt position för skärning med kurva anges

                                    If YH < SKAR(L) Then
                                        KOSID = L
                                        Exit For
                                    End If

                                Next L

                                NSKAR = NSKAR + 1
                                ' Shifts entries KOSID..NSKAR-1 up by one, working from the top
                                ' down so nothing is overwritten. SNIVA moves with SKAR so each
                                ' pair stays matched.
                                For L = NSKAR To KOSID + 1 Step -1         ' Omkopiering
                                    SKAR(L) = SKAR(L - 1)
                                    SNIVA(L) = SNIVA(L - 1)

                                Next L
                                SNIVA(KOSID) = NIVA       ' Erhållen skärningspunkt
                                SKAR(KOSID) = YH
                            End If
                        Next J
                    End If
                Next K
            End If

        Next I
    End Sub

    ''' <summary>
    ''' Works over the part of [A,B] inside 0..LENGD. It finds the highest and lowest value of the
    ''' curve minus K times the shifted parameter, taken over segments whose mid slope has the sign
    ''' of K, and turns them into XUNDER and XOVER. Both stay at TECKEN * 1E20 when no segment
    ''' qualifies.
    ''' </summary>
    Public Sub AVKORT(ByRef KURVA As Integer, ByRef NSEGM As Integer, ByRef LENGD As Single, ByRef A As Single, ByRef B As Single, ByRef MAVK As Single, ByRef K As Single, ByRef AF As Single, ByRef TECKEN As Integer, ByRef NDEGM As Integer, ByRef XUNDER As Single, ByRef XOVER As Single)
        '**********************************************************************/
        '*                                                                    */
        '*    Syftet: Att finna överhöjd och underhöjd för kurvsegmentet vid  */
        '*    ----    givet tvärfall                                          */
        '*                                                                    */
        '*    Inparametrar:                                                   */
        '*    -------------                                                   */
        '*    A     : Startparameter                                          */
        '*    B     : Slutparameter                                           */
        '*    MAVK  : Medelavkortning                                         */
        '*    K     : Tvärfall                                                */
        '*    TECKEN: Tecken för avkortningens riktning                       */
        '*    NDEGM : Interpolationsgrad                                      */
        '*                                                                    */
        '*    Utparametrar:                                                   */
        '*    -------------                                                   */
        '*    XUNDER: Underhöjning i absoluta mått                            */
        '*    XOVER : Överhöjning i absoluta mått                             */
        '**********************************************************************/

        Dim YREGS As Single, AKT As Single
        Dim ANTYK As Integer
        Dim ISEGM, NYDEG, L, I As Integer
        Dim ko As Single
        Dim DCOEF(5), SSPOL(5), FIYKER(4) As Single
        Dim BRINT, SKAPP, KAPPA, SMITT, MITT, KLSMIT, YKONTR, DUMMY, MAXH, MINH As Single
        Dim VSREG, HSREG, AREGN, BREGN As Single
        Dim VSFI, HSFI, SSTART, SSLUT As Single
        '******************************* DEKLARATIONER ********************************
        Const MARG As Single = 0.01            'Marginal
        Const EPS As Single = 0.00001          'Tolerans

        '******************************* INLEDNINGAR **********************************
        XOVER = TECKEN * 1.0E+20
        XUNDER = TECKEN * 1.0E+20
        '*****************************************************************************
        Dim FORST As Boolean = True
        Dim FYKURV As Boolean = True

        SSTART = Math.Max(A, 0)
        SSLUT = Math.Min(B, LENGD)
        ' Alfun is sampled MARG inside each end, not at the ends themselves.
        VSFI = cyraDex.Construction.Arm.Alfun(SSTART + MARG)
        HSFI = cyraDex.Construction.Arm.Alfun(SSLUT - MARG)     'sekventiell funktionsvärde

        '******************************* STEG (A)  *******************************
        '*   Om klotoid i början eller slutet av uppskärningen så justera
        '*   start- och slutpunkt eller finn områden med avkortning.
        If TECKEN > 0 Then
            ' Keeps [SSTART, SSLUT] at least max(VSFI, HSFI) long, stretching backward when TECKEN
            ' is positive and forward otherwise. The region limit on that side is widened by the
            ' end's Alfun plus AF and capped at LENGD or 0.
            SSTART = System.Math.Min(SSTART, SSLUT - System.Math.Max(VSFI, HSFI))
            AREGN = A
            BREGN = System.Math.Min(LENGD, SSLUT + HSFI + AF)
        Else
            AREGN = Math.Max(0, SSTART - VSFI - AF)
            SSLUT = Math.Max(SSTART + Math.Max(VSFI, HSFI), SSLUT)
            BREGN = B
        End If

        '************************** STEG (B)  REPETITION  **************************

REPET:
        ' The first pass locates the segment holding SSTART; later passes step to the next
        ' segment.
        If FORST Then
            '******************************* STEG (C)  ************************************
            '*   BESTÄM KURVSEGMENTET FÖR INTERVALLETS START

            BRINT = SSTART

            clsFrame.SectionForces.find(KURVA, ISEGM, BRINT, SKAPP, DUMMY, KAPPA, SMITT, DUMMY, DUMMY, MITT, KLSMIT, DUMMY, DUMMY, YKONTR)

            FORST = False
        Else
            ISEGM = ISEGM + 1
            ' Argument slots match the load call in ARMERA. BRINT and SKAPP stand where MITT and
            ' KAPPA are there, and KAPPA, SMITT, MITT and KLSMIT stand where DY0, Y0, Q1 and Q2
            ' are.
            clsFrame.SectionForces.load(KURVA, ISEGM, BRINT, SKAPP, DUMMY, KAPPA, SMITT, DUMMY, DUMMY, MITT, KLSMIT, DUMMY, DUMMY, YKONTR)
        End If

        ' The segment is clipped to [SSTART, SSLUT], pulled in by MARG, then moved by (Alfun + AF)
        ' * TECKEN and clamped to [AREGN, BREGN]. VSREG and HSREG are therefore in the shifted
        ' parameter.
        VSREG = Math.Max(SSTART, BRINT) + MARG
        VSREG = System.Math.Min(BREGN, Math.Max(AREGN, VSREG + (cyraDex.Construction.Arm.Alfun(VSREG) + AF) * TECKEN))
        HSREG = System.Math.Min(SSLUT, BRINT + SKAPP) - MARG
        HSREG = System.Math.Max(AREGN, System.Math.Min(BREGN, HSREG + (cyraDex.Construction.Arm.Alfun(HSREG) + AF) * TECKEN))
        YREGS = HSREG - VSREG

        '********************************* STEG (D)  *********************************
        '*   KURVANS POLYNOM BESTÄMS OM REGIONEN HAR
        '*   EN UTBREDNING LÄNGD ÖVERSTIGANDE MARG
        If YREGS > MARG Then

            '****************************** STEG (E)  ********************************
            '*   FÖR MER EXAKT BESTÄMNING AV AVKORTNINGEN HÖJS INTERPOLATIONSGRADEN
            If YREGS > 0.1 Then
                NYDEG = NDEGM
            Else
                NYDEG = 1
            End If
            ' DRGKUR gets the unshifted clipped range but returns coefficients in the shifted
            ' parameter, so DCOEF can be evaluated directly at VSREG and HSREG.
            DRGKUR(BRINT, SKAPP, System.Math.Max(SSTART, BRINT) + MARG, System.Math.Min(SSLUT, BRINT + SKAPP) - MARG, MITT, KLSMIT, KAPPA, SMITT, NYDEG, AF, TECKEN, DCOEF)
            For I = 1 To NYDEG
                ' Derivative coefficients: DCOEF 1, 2, 3 (1 + 2x + 3x²) gives SSPOL 2, 6.
                SSPOL(I) = I * DCOEF(I + 1)
            Next I

            '****************************** STEG (F)  ********************************
            '*   UNDERSÖK LUTNINGEN I INTERVALLETS MITT
            AKT = (VSREG + HSREG) / 2
            ' A positive product requires K to be non-zero, so the divisions by K in step J never
            ' see zero.
            If caeMath.YPOLY(AKT, SSPOL, NYDEG - 1) * K > 0 Then

                '****************************** STEG (G)  ********************************
                '*   FÖRBERED FÖR BESTÄMNING AV EXTREMVÄRDEN
                If FYKURV Then
                    ' MAXH and MINH are started once, at the first qualifying segment, and then
                    ' accumulate over all later ones.
                    MAXH = caeMath.YPOLY(VSREG, DCOEF, NYDEG) - K * VSREG
                    MINH = MAXH
                    FYKURV = False
                End If

                If NYDEG = 1 Then
                    ANTYK = 0
                Else
                    ' Subtracting K makes SSPOL the derivative of DCOEF(x) - K x, so its zeros are
                    ' the candidate extremes.
                    SSPOL(1) = SSPOL(1) - K
                    caeMath.ZERPOL(SSPOL, NYDEG - 1, FIYKER, ANTYK)
                End If
                ' FIYKER has upper index 4 and holds up to NYDEG - 1 stationary points plus these
                ' two ends, so NDEGM above 3 would overrun it.
                ANTYK = ANTYK + 1
                FIYKER(ANTYK) = VSREG
                ANTYK = ANTYK + 1
                FIYKER(ANTYK) = HSREG

                '****************************** STEG (H)  ********************************
                '*   BERÄKNA EXTREMVÄRDEN
                For L = 1 To ANTYK
                    ' Stationary points lying more than MARG outside the region are dropped.
                    If (FIYKER(L) >= VSREG - MARG) And (FIYKER(L) <= HSREG + MARG) Then
                        ko = caeMath.YPOLY(FIYKER(L), DCOEF, NYDEG) - K * FIYKER(L)
                        MAXH = System.Math.Max(MAXH, ko)
                        MINH = System.Math.Min(MINH, ko)
                    End If
                Next L

                '****************************** STEG (I)  ********************************
                '*   BERÄKNA EXTREMVÄRDEN I KURVANS ÄNDPUNKT
                If BRINT + SKAPP <= SSLUT + MARG And
                        (System.Math.Abs(YKONTR) > EPS) Then
                    ' At the segment's own end, a non-zero jump YKONTR also offers the value after
                    ' the step as a candidate.
                    ko = caeMath.YPOLY(HSREG, DCOEF, NYDEG) - YKONTR - K * HSREG
                    MAXH = System.Math.Max(MAXH, ko)
                    MINH = System.Math.Min(MINH, ko)
                End If

                '****************************** STEG (J)  ********************************
                '*   BESTÄM AVKORTNINGEN
                XUNDER = (MAVK - MAXH) / K
                ' Example: MAVK 0.5, MAXH 0.3, MINH 0.1 and K 0.02 give XUNDER 10 and XOVER 20.
                ' Both are recomputed after each qualifying segment from the running extremes.
                XOVER = (MAVK - MINH) / K
            End If
        End If

        '****************************** STEG (K)  ********************************
        '*   OM KURVREGION ÄN EJ GJORT SÅ GÅ TILLBAKA TILL STEG B
        If SSLUT > BRINT + SKAPP + MARG And ISEGM < NSEGM Then GoTo REPET
    End Sub

    ''' <summary>
    ''' Samples the local cubic at NDEG + 1 evenly spaced points from X1 to X2. Each abscissa is
    ''' moved by (Alfun + AF) * TECKEN, and the polynomial is interpolated through the moved points.
    ''' DCOEF returns NDEG + 1 monomial coefficients in the moved parameter. NDEG must be at least
    ''' 1.
    ''' </summary>
    Public Sub DRGKUR(ByRef XS As Single, ByRef DL As Single, ByRef X1 As Single, ByRef X2 As Single, ByRef QZV As Single, ByRef QZH As Single, ByRef VV As Single, ByRef MV As Single, ByRef NDEG As Integer, ByRef AF As Single, ByRef TECKEN As Integer, ByRef DCOEF() As Single)
        '/**************************************************************************/
        '/*                                                                        */
        '/*    Syftet:  Att bestämma koefficienten i kurvinterpolationspolynomet   */
        '/*                                                                        */
        '/*    Inparameterlista:                                                   */
        '/*    -----------------                                                   */
        '/*    XS   : Absolutparameter vid klotoidens start                        */
        '/*    DL   : Kurvlängd                                                    */
        '/*    X1,X2: Start- och slutpunkter                                       */
        '/*    QZV  : Stigningskoefficient vid kurvans start                       */
        '/*    QZH  : Stigningskoefficient vid kurvans slut                        */
        '/*    VV   : Lutning vid kurvans start                                    */
        '/*    MV   : Värde vid kurvans start                                      */
        '/*    NDEG : Grad hos interpolationspolynomet                             */
        '/*                                                                        */
        '/*    Utparameter:                                                        */
        '/*    DCOEF: KOEFFICIENTFÄLTET I STANDARDMONOM                            */
        '/*                                                                        */
        '/*    Användande rutiner: INTPOL                                          */
        '/**************************************************************************/

        Dim CETA(4) As Single                        'Koefficienter i lokalpolynom
        Dim XL(5) As Single                          'Interpolationsabskissor
        Dim DX, DZ, XPU As Single
        Dim I As Integer
        '/******************************* DEKLARATIONER ********************************/

        CETA(1) = MV
        ' This is the same cubic as in ARMERA: value MV and slope VV at the start, with second
        ' derivative -QZV there going linearly to -QZH at DL.
        CETA(2) = VV
        CETA(3) = -QZV / 2
        CETA(4) = -(QZH - QZV) / (6 * DL)
        '/*****************************************************************************/

        DX = (X2 - X1) / NDEG
        ' Example: XS 1, X1 2, X2 4 and NDEG 2 give local points 1, 2, 3 and absolute points 2, 3,
        ' 4.
        DZ = X1 - XS
        For I = 1 To NDEG + 1
            XPU = (I - 1) * DX + DZ          'Relativvärde
            DCOEF(I) = caeMath.YPOLY(XPU, CETA, 3)   'Ordinatan
            XPU = XS + XPU                   'Klotoidens absolutvärde X
            ' The moved abscissae must stay distinct; two equal ones make PRODU zero in INTPOL.
            XL(I) = XPU + (cyraDex.Construction.Arm.Alfun(XPU) + AF) * TECKEN
        Next I

        INTPOL(DCOEF, XL, NDEG)


    End Sub

    ''' <summary>
    ''' Works in place on indices 1..NDEG+1. PROD and CY have upper index 10, so NDEG may be at most
    ''' 9.
    ''' </summary>
    Public Sub INTPOL(ByRef COEF() As Single, ByRef X() As Single, ByRef NDEG As Integer)
        '***************************************************************************/
        '/*                                                                         */
        '/*     Syfte: Att bestämma polynomkoefficienterna vid verklig interpolation*/
        '/*     -----  Interpolationspolynomet bestämt med Newtons metod            */
        '/*                                                                         */
        '/*    Inparameterlista:                                                    */
        '/*    NDEG   : Interpolationspolynomets grad                               */
        '/*    X      : Uppdelningsabskissor                                        */
        '/*    COEF   : Innehåller interpolationsvärden vid anrop                   */
        '/*                                                                         */
        '/*    Utparameterlista:                                                    */
        '/*    COEF   : Innehåller erhållna polynomkoefficienter på standard form  */
        '/*                                                                         */
        '/*    Användande rutiner: Inga                                             */
        '/***************************************************************************/


        '/* INTEGER                                           /* Lokala parametrar  */
        Dim I, K, NY As Integer
        '* REAL
        Dim PRODU, X1, PROD(), CY() As Single
        '******************************************************************************

        ReDim PROD(10), CY(10)

        NY = NDEG + 1
        For K = 1 To NY
            PRODU = 1
            '******************************* STEG (A)  **********************************
            '*    UTVECKLING AV NEWTONS METOD. POLYNOMKOEFFICIENTER.
            '*****************************************************************************

            X1 = COEF(K)
            ' Forward substitution: subtracts the terms of the Newton coefficients already found,
            ' evaluated at X(K), then divides by the product of (X(K) - X(I)). Example: points 0,
            ' 1, 2 with values 1, 2, 5 give Newton coefficients 1, 1, 1.
            For I = 1 To K - 1
                X1 = X1 - COEF(I) * PRODU
                PRODU = PRODU * (X(K) - X(I))
            Next I
            COEF(K) = X1 / PRODU
        Next K

        '******************************* STEG (B)  **********************************
        '*    OMKOPIERING NEWTON - STANDARD FORM
        '*****************************************************************************
        PROD(1) = 1
        ' Invariant after step K: COEF(1..K) hold the standard coefficients of the first K Newton
        ' terms, while COEF(K+1..NY) still hold untouched Newton coefficients. CY becomes PROD
        ' times (x - X(K-1)), the basis of the K-th term.
        For K = 2 To NY
            For I = 1 To K
                CY(I) = 0
            Next I

            X1 = X(K - 1)
            For I = 1 To K - 1
                CY(I + 1) = CY(I + 1) + PROD(I)
                CY(I) = CY(I) - PROD(I) * X1
            Next I
            X1 = COEF(K)
            ' The Newton coefficient is saved in X1 before COEF(K) is cleared and rebuilt as a
            ' standard coefficient. Continuing the example, 1 + x + x(x - 1) becomes 1, 0, 1.
            COEF(K) = 0
            For I = 1 To K
                PROD(I) = CY(I)
                COEF(I) = COEF(I) + X1 * CY(I)
            Next I
        Next K

    End Sub

End Module
