''' <summary>
''' Turns the stored load inputs (dead weight, snow, floor, installation and wind) into numbered
''' load records on truss members, and saves each record through clsFrame.ForceFile.DataAccess.
''' Truss and Beam first sort the members of clsStangFile.Lista into lists of 1-based positions by
''' eStangTypKey. They pass those lists to GKRFIL for loads over whole members, or to GenKraftTrpts
''' for trapezoid loads limited to an x range. Both helpers share a load counter passed ByRef, so
''' each record gets the next number in call order. Getxkrd_j and Getxkrd_k read member end-node x
''' coordinates, InterpTrpts gives the linear load value at an x, and AlphaRoof gives an angle from
''' the first and last member of one type.
''' </summary>
Public Class clsFrameLoads_base
    Public AlphaLeft As Single
    Public AlphaRight As Single

    Protected mqSnow As Single
    Protected mQsnowEd As Single 'Line load
    Protected mQsnowLocalEd As Single

    Protected mqWind As Single
    Protected mqWindEd As Single
    Protected mGEd As Single
    Protected mQEd As Single

    Protected bSnowLoad As Boolean                                                                                       'Snö av = false
    Protected qSnow As Single                                                                                        'Snölast på mark enligt gällande normer
    Protected fRoofEgentyngd As Single                                                                               'Egentyngd enligt källarkitkur IKH
    Protected fSnowqLeft As Single                                                                                    'Snölast på vänster sparr ( kN/m )
    Protected fSnowqRight As Single                                                                                   'Snölast på höger sparr ( kN/m )
    Protected bSnowMultipeltak As Boolean                                                                                'Multipel / konstant fördelning
    Protected fSnow_Fig53 As Single                                                                                  'Last kN/m vinkelrätt mot sparr enligt figur 5.3
    Protected fSnowMultipeltakUtbr As Single

    Protected bSnowLocal As Boolean                                                                                      'Snö av = false
    Protected fSnowLocalLeft As Single                                                                               'Snölast på vänster sparr ( kN/m )
    Protected fSnowLocalRight As Single                                                                              'Snölast på höger sparr ( kN/m )
    Protected fSnowLocalStart As Single                                                                              'Utbredning från läktkant
    Protected fSnowLocalUtbr As Single                                                                               'Utbredning ( m )  
    Protected bSnowLocalMirror As Boolean                                                                                'Mothåll Av=False
    Protected fSnowLocalUtbredd As Single                                                                            'Jämnt utbredd last kN/m

    Protected fWindqLeft As Single                                                                                    ' Last från vind kN/m2 100 kp/m2
    Protected fWindqRight As Single                                                                                   ' Last från vind kN/m2 100 kp/m2
    Protected fWindLiftq As Single

    Protected fFloorEgentyngd As Single
    Protected fFloorq As Single
    Protected fInstOram As Single
    Protected fInstPunktLast As Single                                                                               'Kraft i mitten på sparr
    ''' <summary>
    ''' Both constants are passed unchanged as the placement and id arguments of every DataAccess
    ''' call in this class.
    ''' </summary>
    Const Placering As String = "O"
    Const id As Integer = -1 'Allt
    ''' <summary>
    ''' Resets every input that Truss reads to zero or False. A Truss call right after this saves
    ''' only the two roof dead weight records, because those are written without any value check.
    ''' </summary>
    Public Sub InitVariables()
        bSnowLoad = False
        qSnow = 0
        fRoofEgentyngd = 0
        fSnowqLeft = 0
        fSnowqRight = 0
        bSnowMultipeltak = False
        fSnow_Fig53 = 0

        bSnowLocal = False
        fSnowLocalLeft = 0
        fSnowLocalRight = 0
        fSnowLocalStart = 0
        fSnowLocalUtbr = 0
        bSnowLocalMirror = False
        fSnowLocalUtbredd = 0

        fWindqLeft = 0
        fWindqRight = 0
        fWindLiftq = 0

        fFloorEgentyngd = 0
        fFloorq = 0
        fInstOram = 0
        fInstPunktLast = 0
    End Sub
    ''' <summary>
    ''' Saves load cases in a fixed order: dead weight, snow per side, shared snow, local snow,
    ''' floor load, installations, then wind. Records are numbered by the order they are written, so
    ''' changing the order or a condition renumbers every later record.
    ''' </summary>
    Public Sub Truss()
        Dim i As Integer
        Dim xarea As Single
        Dim xik As Single

        Dim lstTks1 As New List(Of Integer) 'Sparr vänster
        Dim lstTks2 As New List(Of Integer) 'Sparr höger
        Dim lstBjlk As New List(Of Integer) 'Bjälkning

        Dim Ar As Boolean               'Bjälkning innehålles i fackverket om Ar = True

        Dim b As Single
        Dim c As Single
        Dim d As Single

        Dim iLast As Integer            'Load
        Dim jLast As Integer            'Load 
        Dim ij(0 To 1) As Integer       'Array 
        Dim m(0 To 6) As Integer        'Hjälpgrejor

        Dim throIndex As Integer
        Dim iStang As Integer
        lstTks1.Clear()
        lstTks2.Clear()
        lstBjlk.Clear()

        throIndex = 0
        ' Positions are 1-based in list order. STDFIL receives them as they are, while GKRFIL and
        ' GenKraftTrpts subtract one before saving.
        For Each stang As clsStang In clsStangFile.Lista
            throIndex = throIndex + 1
            Select Case stang.eStangTypKey
                Case enumStangTypLista.eTaksidaa : lstTks1.Add(throIndex)
                Case enumStangTypLista.eTaksidab : lstTks2.Add(throIndex)
                Case enumStangTypLista.eBjalklag : lstBjlk.Add(throIndex)
            End Select
        Next
        Ar = lstBjlk.Count > 0

        ' Starts at -1 because each save first adds one, so the first record is number 0.
        iLast = -1

        jLast = clsLoadType.enumStandard.eDeadweight
        ' Roof dead weight is saved for both sides without a check, so records 0 and 1 always
        ' exist, even when the value is zero or a list is empty.
        GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eGravitation, fRoofEgentyngd, fRoofEgentyngd, 0, 0, lstTks1)
        jLast = clsLoadType.enumStandard.eDeadweight 'Egentyngd
        GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eGravitation, fRoofEgentyngd, fRoofEgentyngd, 0, 0, lstTks2)
        ' Zero, negative or very small floor dead weight adds no record and uses no number.
        If fFloorEgentyngd > 0.001 Then
            jLast = clsLoadType.enumStandard.eDeadweight
            GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eGravitation, fFloorEgentyngd, fFloorEgentyngd, 0, 0, lstBjlk)
        End If

        ' Snow per side uses direction eZ_riktning, whereas dead weight uses eGravitation. Each
        ' side is saved only when it has members, so an empty side does not use a number.
        If bSnowLoad Then
            '3 Vänster
            If lstTks1.Count > 0 Then
                jLast = clsLoadType.enumStandard.eSnowLoadLeft
                GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eZ_riktning, fSnowqLeft, fSnowqLeft, 0, 0, lstTks1)
            End If
            '4 Höger
            If lstTks2.Count > 0 Then
                jLast = clsLoadType.enumStandard.eSnowLoadRight
                GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eZ_riktning, fSnowqRight, fSnowqRight, 0, 0, lstTks2)
            End If
        End If
        '5 Delad last
        If bSnowMultipeltak And lstTks1.Count > 0 And lstTks2.Count > 0 Then
            xarea = Getxkrd_j(lstTks1.Item(0))
            xik = Getxkrd_k(lstTks1.Item(lstTks1.Count - 1))
            jLast = clsLoadType.enumStandard.eSnowLoadLocal
            GenKraftTrpts(iLast, jLast, clsForce_bas.enumForceType.Trapets, clsForce_bas.enumRiktn.eZ_riktning, fSnow_Fig53, 0, xarea, xik, lstTks1)

            xarea = Getxkrd_j(lstTks2.Item(0))
            xik = Getxkrd_k(lstTks2.Item(lstTks2.Count - 1))
            jLast = clsLoadType.enumStandard.eSnowLoadLocal
            GenKraftTrpts(iLast, jLast, clsForce_bas.enumForceType.Trapets, clsForce_bas.enumRiktn.eZ_riktning, 0, fSnow_Fig53, xarea, xik, lstTks2)
        End If
        '6 Besvärlig last
        If bSnowLocal And lstTks1.Count > 0 Then

            '6A
            If fSnowLocalUtbr > 0 Then
                ' The load starts fSnowLocalStart past the first left member's j node and runs
                ' fSnowLocalUtbr along. For example, a start x of 0, offset 0.5 and length 2 give
                ' the range 0.5 to 2.5. The same range is passed for both side lists, and
                ' GenKraftTrpts loads only members that reach into it.
                xarea = Getxkrd_j(lstTks1.Item(0)) + fSnowLocalStart
                xik = xarea + fSnowLocalUtbr
                jLast = clsLoadType.enumStandard.eSnowLoadLocal
                GenKraftTrpts(iLast, jLast, clsForce_bas.enumForceType.Trapets, clsForce_bas.enumRiktn.eZ_riktning, fSnowLocalLeft, fSnowLocalRight, xarea, xik, lstTks1)
                jLast = clsLoadType.enumStandard.eSnowLoadLocal
                GenKraftTrpts(iLast, jLast, clsForce_bas.enumForceType.Trapets, clsForce_bas.enumRiktn.eZ_riktning, fSnowLocalLeft, fSnowLocalRight, xarea, xik, lstTks2)

                ' Measures the range back from the k node of the last member instead, and swaps
                ' the two end values so that the profile is reflected. Without right-side members,
                ' the reference is the last left member and the case is eSnowLoadLeft; otherwise
                ' both sides get eSnowLoadLocal.
                If bSnowLocalMirror Then
                    If lstTks2.Count = 0 Then
                        xik = Getxkrd_k(lstTks1.Item(lstTks1.Count - 1)) - fSnowLocalStart
                        xarea = xik - fSnowLocalUtbr
                        jLast = clsLoadType.enumStandard.eSnowLoadLeft
                        GenKraftTrpts(iLast, jLast, clsForce_bas.enumForceType.Trapets, clsForce_bas.enumRiktn.eZ_riktning, fSnowLocalRight, fSnowLocalLeft, xarea, xik, lstTks1)
                    Else
                        xik = Getxkrd_k(lstTks2.Item(lstTks2.Count - 1)) - fSnowLocalStart
                        xarea = xik - fSnowLocalUtbr
                        jLast = clsLoadType.enumStandard.eSnowLoadLocal
                        GenKraftTrpts(iLast, jLast, clsForce_bas.enumForceType.Trapets, clsForce_bas.enumRiktn.eZ_riktning, fSnowLocalRight, fSnowLocalLeft, xarea, xik, lstTks1)
                        jLast = clsLoadType.enumStandard.eSnowLoadLocal
                        GenKraftTrpts(iLast, jLast, clsForce_bas.enumForceType.Trapets, clsForce_bas.enumRiktn.eZ_riktning, fSnowLocalRight, fSnowLocalLeft, xarea, xik, lstTks2)
                    End If
                End If
            End If
            '6B
            If fSnowLocalUtbredd > 0 Then
                ' The uniform local load is independent of the trapezoid case above and covers
                ' whole members on both sides.
                jLast = clsLoadType.enumStandard.eSnowLoadLocal
                GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eZ_riktning, fSnowLocalUtbredd, fSnowLocalUtbredd, 0, 0, lstTks1)
                jLast = clsLoadType.enumStandard.eSnowLoadLocal
                GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eZ_riktning, fSnowLocalUtbredd, fSnowLocalUtbredd, 0, 0, lstTks2)
            End If
        End If
        '7 
        If Me.fFloorq > 0 Then
            ' The floor live load goes only to members of type eBjalklag, in direction
            ' eZ_riktning.
            jLast = clsLoadType.enumStandard.eFloorLoad
            GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eZ_riktning, fFloorq, fFloorq, 0, 0, lstBjlk)
        End If

        '8
        If fInstOram > 0 Then
            ' The installation load is applied with gravity direction to both roof sides under the
            ' same load type.
            d = fInstOram
            jLast = clsLoadType.enumStandard.eInstallations
            GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eGravitation, d, d, 0, 0, lstTks1)
            jLast = clsLoadType.enumStandard.eInstallations
            GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eGravitation, d, d, 0, 0, lstTks2)

        End If
        If fInstPunktLast > 0 And lstBjlk.Count > 0 Then
            ' A point load P at midspan is replaced by the uniform load q = 2P/L, which gives the
            ' same simply supported midspan moment (PL/4 = qL²/8). For example, P = 3 kN and L = 6
            ' m give q = 1 kN/m. Without a floor member there is no span, so the load is left out.
            d = 2 * fInstPunktLast / (Getxkrd_k(lstBjlk(lstBjlk.Count - 1)) - Getxkrd_j(lstBjlk(0)))
            jLast = clsLoadType.enumStandard.eInstallations
            GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eZ_riktning, d, d, 0, 0, lstBjlk)
        End If
        ' The test uses the absolute value, so negative wind values are saved as well. Direction
        ' eVinkelratRiktn differs from the snow and dead weight directions.
        If Math.Abs(fWindqLeft) > 0 Then 'wind
            jLast = clsLoadType.enumStandard.eWindLoadLeft
            GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eVinkelratRiktn, fWindqLeft, fWindqLeft, 0, 0, lstTks1)
        End If
        If Math.Abs(fWindqRight) > 0 Then 'wind
            jLast = clsLoadType.enumStandard.eWindLoadRight
            GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eVinkelratRiktn, fWindqRight, fWindqRight, 0, 0, lstTks2)
        End If
        ' The lift load is written twice under eWindLoadLift, once per side, with the same value.
        If Math.Abs(fWindLiftq) > 0 Then 'wind lift
            jLast = clsLoadType.enumStandard.eWindLoadLift
            GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eVinkelratRiktn, fWindLiftq, fWindLiftq, 0, 0, lstTks1)
            jLast = clsLoadType.enumStandard.eWindLoadLift
            GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eVinkelratRiktn, fWindLiftq, fWindLiftq, 0, 0, lstTks2)
        End If
    End Sub


    ''' <summary>
    ''' Clears ForceFile through Init, then saves one uniform gravity load of fEgvBalk over every
    ''' member of type eTaksidaa or eTaksidab. The record is saved under the load type the caller
    ''' passes in eLstEgvBalk; eBjalklag members get nothing.
    ''' </summary>
    Public Sub Beam(ByRef fEgvBalk As Single, ByRef eLstEgvBalk As clsLoadType.enumStandard)

        'Egentyngd balk
        Dim lstBjlk As New List(Of Integer)

        Dim throIndex As Integer
        Dim iStang As Integer

        Dim iLast As Integer
        Dim jLast As Integer 

        clsFrame.ForceFile.Init()
        throIndex = 0
        For Each stang As clsStang In clsStangFile.Lista
            throIndex = throIndex + 1
            Select Case stang.eStangTypKey
                Case enumStangTypLista.eTaksidaa, enumStangTypLista.eTaksidab
                    lstBjlk.Add(throIndex)
                Case Else
            End Select
        Next

        jLast = eLstEgvBalk
        GKRFIL(iLast, jLast, clsForce_bas.enumForceType.Jamtutbredd, clsForce_bas.enumRiktn.eGravitation, fEgvBalk, fEgvBalk, 0, 0, lstBjlk)

        ' Hands back whatever value GKRFIL leaves in jLast through the ByRef parameter.
        eLstEgvBalk = jLast

    End Sub


    ''' <summary>
    ''' Tillfällig rutin för att lägga last på hela fackverket
    ''' </summary>
    ''' <param name="lKnr">Lastnummer</param>
    ''' <param name="LSTTYP">Typ av last</param>
    ''' <param name="KRTTYP">Trapetsform eller jämn utbredd</param>
    ''' <param name="RIKTN">Gravitation eller vinkelrätt mot stång</param>
    ''' <param name="PV">Lasten vid katet vid j-start eller Total jämntutbredd</param>
    ''' <param name="PH">Lasten vid katet vid j-slut</param>
    ''' <param name="A">Avstånd från j</param>
    ''' <param name="C">Avstånd till k</param>
    ''' <param name="STNG">Lastsättes på denna fackverksstång</param>
    Public Shared Sub GKRFIL(ByRef lKnr As Integer, ByRef LSTTYP As Integer, ByRef KRTTYP As clsForce_bas.enumForceType, ByRef RIKTN As clsForce_bas.enumRiktn, ByRef PV As Single, ByRef PH As Single, ByRef A As Single, ByRef C As Single, ByRef STNG As List(Of Integer))
        ' Converts the 1-based positions to 0-based indexes. One record then covers all listed
        ' members, and A and C pass through unchanged.
        Dim lstStang As New List(Of Integer)
        For Each iStng As Integer In STNG
            lstStang.Add(iStng - 1)
        Next
        ' Increments the caller's counter before saving, so afterwards it holds the number just
        ' used.
        lKnr = lKnr + 1
        clsFrame.ForceFile.DataAccess(lKnr, LSTTYP, KRTTYP, RIKTN, Placering, PV, PH, A, C, id, lstStang, "SAVE")
    End Sub

    ''' <summary>
    ''' Genererar en kraft
    ''' </summary>
    ''' <param name="lKnr">Lastnummer</param>
    ''' <param name="LSTTYP">Typ av last</param>
    ''' <param name="KRTTYP">Typ av kraft</param>
    ''' <param name="RIKTN">Riktning</param>
    ''' <param name="fPv">Förslutpunktsvärde</param>
    ''' <param name="fPh">Slutpunktsvärde</param>
    ''' <param name="fxv">X förslutpunkt</param>
    ''' <param name="fxh">X slutpunkt</param>
    ''' <param name="STNG"></param>
    Public Sub GenKraftTrpts(ByRef lKnr As Integer, ByRef LSTTYP As Integer, ByRef KRTTYP As clsForce_bas.enumForceType, ByRef RIKTN As clsForce_bas.enumRiktn, ByRef fPv As Single, ByRef fPh As Single, ByRef fxv As Single, ByRef fxh As Single, ByRef STNG As List(Of Integer))
        Dim Pv As Single
        Dim Ph As Single
        Dim xv As Single
        Dim xh As Single
        Dim c As Single
        Dim d As Single
        Dim zKrd As Single

        Dim LstStgTrpts As List(Of Integer)

        Dim iStang As Integer
        Dim iKnt As Integer
        Dim iKntK As Integer
        Dim m As Integer

        Dim KODER As String = Nothing
        Dim KODES As String = Nothing
        ' Reads each member's j-node x into xv and k-node x into xh. The node's second coordinate
        ' is read into zKrd and not used.
        For Each iStang In STNG
            Call STDFIL(iStang, KODES, iKnt, iKntK, m, "LOAD")
            Call clsKnutFile.KNTFIL(iKnt, xv, zKrd, KODER, "LOAD")
            Call clsKnutFile.KNTFIL(iKntK, xh, zKrd, KODER, "LOAD")
            ' And binds tighter than Or, so a member gets a part load only when at least one of
            ' its end nodes lies strictly inside the span fxv to fxh, or it covers the whole span.
            If xv > fxv And xv < fxh Or xh > fxv And xh < fxh Or xv <= fxv And xh >= fxh Then
                'Dela
                LstStgTrpts = New List(Of Integer)
                ' Every loaded member gets its own record and number, so a range crossing three
                ' members uses three numbers.
                lKnr = lKnr + 1
                ' c and d are copies because InterpTrpts clamps its x argument in place. After
                ' clamping, c becomes the distance from the j node to the load start, and d
                ' becomes the loaded length. For example, with xv = 1, xh = 3 and range 2 to 5, c
                ' clamps to 2 and d stays 3. That gives c = 1 and d = 3 - 1 - 1 = 1.
                c = xv : d = xh
                Me.InterpTrpts(fPv, fPh, fxv, fxh, Pv, c)
                Me.InterpTrpts(fPv, fPh, fxv, fxh, Ph, d)
                c = c - xv : d = d - xv - c
                LstStgTrpts.Add(iStang - 1)
                clsFrame.ForceFile.DataAccess(lKnr, LSTTYP, KRTTYP, RIKTN, Placering, Pv, Ph, c, d, id, LstStgTrpts, "SAVE")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Get X-coord row or col of static element 
    ''' </summary>
    ''' <param name="iStang"></param>
    ''' <returns></returns>
    Public Function Getxkrd_j(ByVal iStang As Integer) As Single
        Dim Pos As Single
        Dim sideXY As Single
        Dim KODER As String = Nothing
        Dim KODES As String = Nothing
        Dim j As Integer
        Dim k As Integer
        Dim m As Integer

        Call STDFIL(iStang, KODES, j, k, m, "LOAD")
        Call clsKnutFile.KNTFIL(j, Pos, sideXY, KODER, "LOAD")
        Return Pos
    End Function

    ''' <summary>
    ''' Same as Getxkrd_j, but returns the x coordinate of the k node.
    ''' </summary>
    Public Function Getxkrd_k(ByVal iStang As Integer) As Single
        Dim Pos As Single
        Dim sideXY As Single
        Dim KODER As String = Nothing
        Dim KODES As String = Nothing
        Dim j As Integer
        Dim k As Integer
        Dim m As Integer

        Call STDFIL(iStang, KODES, j, k, m, "LOAD")
        Call clsKnutFile.KNTFIL(k, Pos, sideXY, KODER, "LOAD")
        Return Pos
    End Function

    ''' <summary>
    ''' Clamps x into the range fxv to fxh, changing the caller's variable, then interpolates
    ''' linearly between fPv and fPh. fxh must differ from fxv. For example, with fPv = 2, fPh = 0
    ''' and range 0 to 4, x = 5 becomes 4 and p = 0.
    ''' </summary>
    Public Shared Sub InterpTrpts(ByRef fPv As Single, ByRef fPh As Single, ByRef fxv As Single, ByRef fxh As Single, ByRef p As Single, ByRef x As Single)
        If x < fxv Then
            x = fxv
        ElseIf x > fxh Then
            x = fxh
        End If
        p = fPv + (fPh - fPv) / (fxh - fxv) * (x - fxv)
    End Sub


    ''' <summary>
    ''' Alpha
    ''' </summary>
    ''' <param name="eStangTyp"></param>
    ''' <returns></returns>
    Public Shared Function AlphaRoof(ByRef eStangTyp As enumStangTypLista) As Single
        Dim alpha As Single

        Dim throIndex As Integer
        Dim lstTaksida As New List(Of Integer) 'Sparr 

        Dim iStang As Integer
        Dim iKnrTr As Integer
        Dim iKnrKv As Integer

        Dim xvTr As Single
        Dim xvmTr As Single
        Dim xhTr As Single
        Dim xhmTr As Single

        Dim alphaTr As Single
        Dim alphaKv As Single

        Dim KODER As String = Nothing
        Dim KODES As String = Nothing

        throIndex = 0
        For Each stang As clsStang In clsStangFile.Lista
            throIndex = throIndex + 1
            If eStangTyp = stang.eStangTypKey Then lstTaksida.Add(throIndex)
        Next
        If lstTaksida.Count >= 2 Then
            'Minst 2 sparrar lite formel
            Call STDFIL(lstTaksida(0), KODES, iKnrTr, iKnrKv, iStang, "LOAD")
            ' Takes the j node of the first member and the k node of the last member. Their x
            ' values and second coordinates go to caeMath.VINKEL in the order first x, last x,
            ' first second, last second, and the result passes through VinkelMax90.
            Call clsKnutFile.KNTFIL(iKnrTr, xvTr, xvmTr, KODER, "LOAD")
            Call STDFIL(lstTaksida.Item(lstTaksida.Count - 1), KODES, iKnrTr, iKnrKv, iStang, "LOAD")
            Call clsKnutFile.KNTFIL(iKnrKv, xhTr, xhmTr, KODER, "LOAD")

            alphaTr = caeMath.VINKEL(xvTr, xhTr, xvmTr, xhmTr)
            alphaKv = caeMath.VinkelMax90(alphaTr)
        Else
            alphaKv = 0
        End If
        Return alphaKv
    End Function
End Class
