Option Strict On
Imports System.math
 
''' <summary>
''' Holds one shared width profile (NDZ, com_DZ, com_BZ). The argument-less GENTVR, INVTVR and BBZ
''' all act on it.
''' </summary>
Module basBBKTVR
    'SUB GENTVR (TVRTYP, MATT(), NDZ, BZ(), DZ)
    'SUB INVTVR (BZ(), NDZ)
    'SUB BERNDZ (H, T, NDZ)
    'SUB IATVR (BZ(), DZ, NDZ, IY, AREA, ZTP)
    'SUB BBZ (BZ(), DZ, NDZ, Z, BBZETA
    'SUB UTTVR (TVRTYP, MATT())
    '*******************************************************************
    '*   GENERERAR TVÄRSNITTSBREDDEN HORISONTAL (Y-AXELN) FOR         *
    '*   FOLJANDE TVÄRSNITTSTYPER:                                    *
    '*   TVRTYP = 1. RECTANGULÄRT TVÄRSNITT                           *
    '*   TVRTYP = 2. T-TVÄRSNITT                                      *
    '*   TVRTYP = 3. KANT-BALK                                        *
    '*   TVRTYP = 4. SKULDER-BALK                                     *
    '*   TVRTYP = 5. 8KANTIGT-TVÄRSNITT                               *
    '*   TVRTYP = 6. I-TVÄRSNITT                                      *
    '*   TVRTYP = 7. Plattstrimla med bredden 1000 mm                 *
    '* Inparametrar:                                                  *
    '*   TVRTYP            TVÄRSNITSTYP 1,2...6                       *
    '*   MATT(1)...        H, BW, BÖK, TÖK, TSÖK, BUK TUK OCH TSUK    *
    '*                     GEOMETRISKA MÅTT FOR TVÄRSNITTET (M)       *
    '*                                                                * 
    '* Utparametrar:                                                  *
    '*   NDZ               ANTAL DELAR DZ AV HOJDEN H                 *
    '*   BZ(1...NDZ)       TVÄRSNITTETS BREDD Z1...ZNDX (M)           *
    '*   DZ                MED DZ=H/NDZ                               *
    '* Deklarationer:                                                 *
    '*   Z                 KORDINATER (M)                             *
    '*   H                 DJUP AV OCH INTERVALL I Z-RIKTNING (M)     *
    '*   BERNDZ            SUBRUTIN SOM BESTÄMMER ANT DZ              *
    '******************************************************************

    Public Const MaxNdz As Integer = 1000
    Public NDZ As Integer
    Public com_DZ As Single
    ''' <summary>
    ''' Only indices 1 to NDZ are used, and index 0 is never written.
    ''' </summary>
    Public com_BZ(MaxNdz) As Single

    Sub GENTVR(ByRef TVRTYP As Integer, ByRef MATT() As Single)
        GENTVR(TVRTYP, MATT, NDZ, com_BZ, com_DZ)
    End Sub
    Sub INVTVR()
        INVTVR(com_BZ, NDZ)
    End Sub
    Sub GENTVR(ByRef TVRTYP As Integer, ByRef MATT() As Single, ByRef NDZ As Integer, ByRef BZ() As Single, ByRef DZ As Single)

        Dim z As Single
        Dim DZ2(3) As Single
        Dim KOMP As Single
        Dim ANDZ() As Integer
        Dim i As Integer
        ReDim ANDZ(9)

        KOMP = 0.5
        ANDZ(0) = 100
        ANDZ(1) = 100
        ANDZ(2) = 100
        ANDZ(3) = 100
        ANDZ(4) = 100
        ANDZ(5) = MaxNdz
        ANDZ(6) = MaxNdz
        ANDZ(7) = MaxNdz
        ANDZ(8) = MaxNdz
        ANDZ(9) = MaxNdz

        ' The strip count is the type's minimum from ANDZ, or one strip per mm of H, capped at
        ' 1000. For example, type 1 with H = 0.45 gives 450 strips, and H = 2 gives 1000.
        NDZ = CInt(Min(Max(ANDZ(TVRTYP), MATT(1) / 0.001!), 1000))

        ' MATT is changed in place. Zeroed flange sizes make the flange branches below
        ' unreachable, so every strip gets the web width MATT(2).
        If TVRTYP = 1 Or TVRTYP = 7 Then
            For i = 3 To 8
                MATT(i) = 0
            Next i
        ElseIf TVRTYP = 2 Or TVRTYP = 3 Then
            For i = 6 To 8
                MATT(i) = 0
            Next i
            ' Moves NDZ so that strip edges fall close to the flange depth.
            BERNDZ(MATT(1), MATT(4), NDZ)
        ElseIf TVRTYP = 4 Then
            For i = 3 To 5
                MATT(i) = 0
            Next i
            BERNDZ(MATT(1), MATT(7), NDZ)
        End If

        DZ = MATT(1) / NDZ

        ' A band of width MATT(3) runs to depth MATT(4). Below it the width varies linearly from
        ' MATT(5) to MATT(2) at z = H.
        If TVRTYP = 9 Then 'Kilträ
            DZ2(1) = MATT(1) - MATT(4)
            For i = 1 To NDZ
                z = (i - KOMP) * DZ
                If z < MATT(4) Then
                    BZ(i) = MATT(3)
                Else
                    BZ(i) = MATT(5) - (MATT(5) - MATT(2)) * ((z - MATT(4)) / DZ2(1))
                End If
            Next i
        Else
            For i = 1 To NDZ
                ' z is the strip midpoint, measured from the top.
                z = (i - KOMP) * DZ
                If z < MATT(4) Then
                    BZ(i) = MATT(3)
                ElseIf z < MATT(4) + MATT(5) Then
                    ' This branch is reached only when MATT(5) > 0, and the same holds for MATT(8)
                    ' at the lower haunch, so neither divides by zero.
                    BZ(i) = MATT(3) + (MATT(2) - MATT(3)) * ((z - MATT(4)) / MATT(5))
                ElseIf z > MATT(1) - MATT(7) Then
                    BZ(i) = MATT(6)
                ElseIf z > MATT(1) - (MATT(7) + MATT(8)) Then
                    BZ(i) = MATT(6) + (MATT(2) - MATT(6)) * ((MATT(1) - (z + MATT(7))) / MATT(8))
                Else
                    BZ(i) = MATT(2)
                End If
            Next i
        End If
    End Sub


    ''' <summary>
    ''' Tries 950 to MaxNdz strips and keeps the count where a strip size fitting T whole leaves the
    ''' smallest remainder of H. It stops early once the remainder is below H·1e-5. If T is 0, the
    ''' values become NaN and NDZ is left unchanged.
    ''' </summary>
    Sub BERNDZ(ByRef H As Single, ByRef T As Single, ByRef NDZ As Integer)

        'BESTÄMMER LÄMPLIG NDZ SÅ ATT Z1 OCH ZNDX BLIR NÄSTAN LIKA MED
        'KNIKNINGARNA AV H SAMT T. INDATA ÄR T = TYP (RMT(13), RMT(16),OSV)
        '(SAMT H).

        Dim TST As Single
        Dim z1 As Single
        Dim ND1 As Integer

        TST = H
        ND1 = 950

        Do
            z1 = T / Int(T / H * ND1)
            z1 = Abs(Int(H / z1) * z1 - H)
            If TST > z1 Then
                TST = z1
                NDZ = ND1
                If TST < H * 0.00001 Then Exit Do
            End If
            ND1 = ND1 + 1
        Loop Until ND1 > MaxNdz

    End Sub
    Sub INVTVR(ByRef BZ() As Single, ByRef NDZ As Integer)

        Dim i As Integer
        Dim tmp As Single

        ' CInt rounds halves to even. NDZ = 5 swaps 2 pairs and leaves the middle strip alone. NDZ
        ' = 7 gives 4 passes, and the last one swaps strip 4 with itself.
        For i = 1 To CInt(NDZ / 2)
            tmp = BZ(i)
            BZ(i) = BZ(NDZ - i + 1)
            BZ(NDZ - i + 1) = tmp
        Next i

    End Sub
    ''' <summary>
    ''' The strip index is rounded rather than floored and clamped to 1 to NDZ. If com_DZ is almost
    ''' 0, the width of the first strip is returned.
    ''' </summary>
    Function BBZ(ByRef Z As Single) As Single
        Dim il As Integer

        If com_DZ < 0.00001 Then
            il = 1
        Else
            il = CInt(Z / com_DZ)
        End If

        If il <= 0 Then
            BBZ = com_BZ(1)
        ElseIf il > NDZ Then
            BBZ = com_BZ(NDZ)
        Else
            BBZ = com_BZ(il)
        End If
    End Function
    ''' <summary>
    ''' A single strip with a very large com_DZ makes BBZ return fB at any depth.
    ''' </summary>
    Sub SetBBZPlatta(ByRef fB As Single)
        com_BZ(1) = fB
        com_DZ = 9999
        NDZ = 1
    End Sub
    Sub IATVR(ByRef BZ() As Single, ByRef DZ As Single, ByRef NDZ As Integer, ByRef IY As Single, ByRef AREA As Single, ByRef ZTP As Single)

        'Bestämmer tvärsnittets area, dess statiska moment och
        'andra ordningens moment.

        Dim i As Integer
        Dim z, b, KOMP, SMOM, I2 As Single

        KOMP = 0.5
        AREA = 0
        SMOM = 0
        I2 = 0

        For i = 1 To NDZ
            z = (i - KOMP) * DZ
            b = BZ(i) * DZ
            AREA = AREA + b
            SMOM = SMOM + z * b
            I2 = I2 + z * z * b
        Next i
        ' If AREA is 0, ZTP is not a number.
        ZTP = SMOM / AREA
        ' The moment about the top is moved to the centroid by subtracting AREA·ZTP².
        IY = I2 - AREA * CSng(ZTP ^ 2)

    End Sub

    Sub UTTVR(ByRef TVRTYP As Integer, ByRef MATT() As Single)
        Dim UTT(9) As String

        UTT(0) = "Rektangulärt tvärsnitt, mått i mm.............................@"
        UTT(1) = "T-tvärsnitt, mått i mm........................................@"
        UTT(2) = "Kant-balk, mått i mm..........................................@"
        UTT(3) = "Soff-balk, mått i mm..........................................@"
        UTT(4) = "8-kantigt tvärsnitt, mått i mm................................@"
        UTT(5) = "I-tvärsnitt, mått i mm........................................@"
        UTT(6) = "Plattstrimla med bredden 1000, mått i mm......................@"
        UTT(7) = "Trågbalk, mått i mm...........................................@"
        UTT(8) = "Plattbalk, mått i mm..........................................@"
        UTT(9) = "    h      bw     bök    tök   tsök    buk    tuk   tsuk "

        cyraDex.Doc.AddRows(2)
        ' Type numbers 1 to 9 map to texts 0 to 8. Sizes are stored in m and printed in mm.
        cyraDex.Doc.AddText(UTT(TVRTYP - 1))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(UTT(9))
        cyraDex.Doc.AddWrite( _
                    New String() {"F7.0", "F7.0", "F7.0", "F7.0", "F7.0", "F7.0", "F7.0", "F7.0"}, _
                    New Object() {MATT(1) * 1000, MATT(2) * 1000, MATT(3) * 1000, MATT(4) * 1000, MATT(5) * 1000, MATT(6) * 1000, MATT(7) * 1000, MATT(8) * 1000})

    End Sub



End Module
