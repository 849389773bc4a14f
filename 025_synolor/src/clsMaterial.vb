''' <summary>
''' Keeps one shared, key-sorted table of cross-section rows and offers load and save access to it,
''' a printed material report, and numeric section properties. DataAccess and MTRLFIL choose load or
''' save by a command string. MakeBz turns a dimension array MATT into a width per horizontal strip
''' (NDZ strips of height DZ), and IATVR integrates those strips to area, centroid and second
''' moment. Because buffer is Shared, every caller sees the same table until Clear empties it.
''' </summary>
Public Class clsMaterial
    Public Shared buffer As New SortedDictionary(Of Integer, clsMaterialRow)
    Public Shared Sub MaterialReport(Optional ByVal bPrintIa As Boolean = False)
        Dim item As KeyValuePair(Of Integer, clsMaterialRow)
        ' With bPrintIa, only rows flagged IA are printed, together with inertia and area.
        ' Otherwise four tables follow, for Matt, Tra, IyArea and StalProfil rows, each pass going
        ' through the whole buffer in key order.
        If bPrintIa Then
            Dim lrad As String()
            lrad = {"Tvärsnitt betong..@", _
                   "Rekt=1 T-tvr=2  L-tvr=3  Soff=4  Cirk=5  I-tvr=6  Platta=7 ", _
                    "Tvärsnitt... E-modul   h     bw  bfök  tök tsök bfuk tuk  tsuk  I-x *10-8  Area *10-4", _
                    "  nr    typ   GPa      mm    mm   mm   mm   mm   mm   mm   mm        m4       m²  "}
            cyraDex.Doc.BeginTable(10)
            For Each item In buffer
                With item.Value
                    If .IA Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)
                            cyraDex.Doc.AddText(lrad(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(lrad(1))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(lrad(2))
                            cyraDex.Doc.AddText(lrad(3))
                        End If
                        ' Recalculated before printing, so IY and Area match the row's current
                        ' dimensions.
                        .CalcIyArea()
                        ' Dimensions are printed in mm (×1000, so 0.045 prints 45). IY ×1e8 and
                        ' Area ×1e4 match the "*10-8 m4" and "*10-4 m²" headings.
                        cyraDex.Doc.AddWrite({"I4", "5X", "I2", "F8.1", "2X", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F12.1", "F8.1"}, _
                                            item.Key, .typ, _
                                            .Emodul * 0.000001, _
                                            (.h * 1000.0F), (.bw * 1000.0F), (.bfok * 1000.0F), (.tok * 1000.0F), (.tsok * 1000.0F), (.bfuk * 1000.0F), (.tuk * 1000.0F), (.tsuk * 1000.0F), _
                                            (.IY * 100000000.0), (.Area * 10000.0F))
                    End If
                End With
            Next
            cyraDex.Doc.EndTable()

        Else
            Dim lradf As String()
            lradf = {"Tvärsnitt betong..@", _
            "Rekt=1 T-tvr=2  L-tvr=3  Soff=4  Cirk=5  I-tvr=6  Platta=7 ", _
                    "Tvärsnitt... E-modul   h    bw  bfök tök  tsök bfuk tuk  tsuk", _
                    "  nr    typ   GPa      mm   mm   mm   mm   mm   mm   mm   mm "}
            cyraDex.Doc.BeginTable(10)

            For Each item In buffer
                With item.Value
                    If .Matt Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)
                            cyraDex.Doc.AddText(lradf(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(lradf(1))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(lradf(2))
                            cyraDex.Doc.AddText(lradf(3))
                        End If
                        cyraDex.Doc.AddWrite({"I4", "5X", "I2", "F8.1", "2X", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0"}, _
                                item.Key, .typ, _
                                .Emodul * 0.000001, _
                                (.h * 1000.0F), (.bw * 1000.0F), (.bfok * 1000.0F), (.tok * 1000.0F), (.tsok * 1000.0F), (.bfuk * 1000.0F), (.tuk * 1000.0F), (.tsuk * 1000.0F))
                    End If
                End With
            Next

            cyraDex.Doc.EndTable()

            Dim lradTra() As String = {"Tvärsnitt trä.@", _
            "Tvärsnitt.................. E-modul    h    bw  ", _
                    "  nr                            GPa    mm   mm "}
            cyraDex.Doc.BeginTable(10)

            For Each item In buffer
                With item.Value
                    If .Tra Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)
                            cyraDex.Doc.AddText(lradTra(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(lradTra(1))
                            cyraDex.Doc.AddText(lradTra(2))
                        End If
                        ' The description is printed as text and then tabbed to position 29, so
                        ' the numbers line up whatever its length.
                        cyraDex.Doc.AddWrite({"I4", "2X", "A", "T29", "F8.1", "F5.0", "F5.0"}, _
                        item.Key, .Desc, .Emodul * 0.000001, _
                        (.h * 1000.0F), (.bw * 1000.0F))

                    End If
                End With
            Next

            cyraDex.Doc.EndTable()

            Dim lradTot() As String = {"Tvärsnitt.@", _
            "Tvärsnitt...  E-modul    I-x *10-8    Area *10-4  ", _
                    "  nr           GPa          m4           m²       "}

            cyraDex.Doc.BeginTable(5)
            For Each item In buffer
                With item.Value
                    If .IyArea Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)
                            cyraDex.Doc.AddText(lradTot(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(lradTot(1))
                            cyraDex.Doc.AddText(lradTot(2))
                        End If
                        .CalcIyArea()
                        cyraDex.Doc.AddWrite({"I4", "7X", "F10.1", "F12.1", "F13.1"}, _
                        item.Key, .Emodul * 0.000001, (.IY * 100000000.0), (.Area * 10000.0))
                    End If
                End With
            Next

            cyraDex.Doc.EndTable()

            Dim lradTotS() As String = {"Tvärsnitt stål.@", _
            "Tvärsnitt...  E-modul  Profil                I-x *10-8    Area *10-4  ", _
                    " grupp         GPa                               m4           m²      "}

            cyraDex.Doc.BeginTable(5)
            For Each item In buffer
                With item.Value
                    If .StalProfil Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(lradTotS(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(lradTotS(1))
                            cyraDex.Doc.AddText(lradTotS(2))
                        End If
                        .CalcIyArea()
                        ' The profile description is placed between tab positions 24 and 40, so
                        ' inertia and area start at a fixed position.
                        cyraDex.Doc.AddWrite({"I4", "7X", "F10.1", "T24", "A", "T40", "F12.1", "F13.1"}, _
                        item.Key, .Emodul * 0.000001, .Desc, (.IY * 100000000.0), (.Area * 10000.0))
                    End If
                End With
            Next

            cyraDex.Doc.EndTable()

        End If

    End Sub
    Public Shared Sub DataAccess(ByRef key_base_1 As Integer, _
                                       ByRef Desc As String, _
                                            ByRef TYP As enumMaterialType, _
                                            ByRef EM As Single, _
                                            ByRef GM As Single, _
                                            ByRef TVRBUF As Single(), _
                                            ByRef COMND As String)

        ' The comparison is exact, so any string other than "LOAD", including lower case, results
        ' in a save.
        If COMND = "LOAD" Then
            load(key_base_1, Desc, TYP, EM, GM, TVRBUF)
        Else
            save(key_base_1, Desc, TYP, EM, GM, TVRBUF)
        End If
    End Sub
    ''' <summary>
    ''' Fills the ByRef outputs and returns True only when the key exists; on a miss they keep the
    ''' caller's values. TvrBuf is handed out via ToArray, a new array, so the caller's edits do not
    ''' change the stored row.
    ''' </summary>
    Public Shared Function load(ByVal key_base_1 As Integer, ByRef desc As String, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single)
        If buffer.ContainsKey(key_base_1) Then
            With buffer(key_base_1)
                desc = .Desc
                TYP = .typ
                EM = .Emodul
                GM = .Gmodul
                TVRBUF = .TvrBuf.ToArray
            End With
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Same lookup without the description and shear modulus.
    ''' </summary>
    Public Shared Function load(ByVal key_base_1 As Integer, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef TVRBUF() As Single)
        If buffer.ContainsKey(key_base_1) Then
            With buffer(key_base_1)
                TYP = .typ
                EM = .Emodul
                TVRBUF = .TvrBuf.ToArray
            End With
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Builds a new row each time, replacing any existing entry for the key, and always returns
    ''' True.
    ''' </summary>
    Public Shared Function save(ByVal key_base_1 As Integer, ByVal desc As String, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single)
        Dim value As New clsMaterialRow(TYP, desc, EM, GM, TVRBUF)
        If buffer.ContainsKey(key_base_1) Then
            buffer(key_base_1) = value
        Else
            buffer.Add(key_base_1, value)
        End If
        Return True
    End Function
    Public Shared Sub MakeBz(ByRef TVRTYP As enumMaterialType, _
                             ByRef MATT() As Single, _
                             ByRef NDZ As Integer, _
                             ByRef BZ() As Single, _
                             ByRef DZ As Single)

        Dim FactOff As Single
        Dim HY(3) As Single
        Const AY As Single = 0.5F
        ' This table is built but not read further on in this method.
        Dim mXtrys As Integer() = {100, 100, 100, 100, 100, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz}

        ' The strip count starts at 100 for rectangular, T, edge-beam and slab sections and at
        ' MaxNdz for the rest.
        Select Case TVRTYP

            Case enumMaterialType.eRegtangulart, enumMaterialType.eT_tvarsnitt, enumMaterialType.eKant_balk, enumMaterialType.eplatta
                NDZ = 100

            Case Else
                NDZ = clsMaterialRow.MaxNdz

        End Select

        ' Capped at one strip per 0.001 of height and at MaxNdz. For example, a height of 0.045
        ' gives min(100, 45) = 45 strips.
        NDZ = CInt(Math.Min(Math.Min(CDbl(NDZ), CDbl(MATT(1)) / 0.001), clsMaterialRow.MaxNdz))

        ' Dimensions that do not apply to the type are zeroed so that the width loop below skips
        ' them. Rectangle and slab clear 3–8, T and edge beams clear 6–8, and soffit beams clear
        ' 3–5. T, edge and soffit types then let BERNDZ pick NDZ to fit thickness MATT(4) or
        ' MATT(7).
        Select Case TVRTYP

            Case enumMaterialType.eRegtangulart, enumMaterialType.eplatta
                For i = 3 To 8

                    MATT(i) = 0.0F

                Next i

            Case enumMaterialType.eT_tvarsnitt, enumMaterialType.eKant_balk
                For i = 6 To 8
                    MATT(i) = 0.0F
                Next i

                BERNDZ(MATT(1), MATT(4), NDZ)

            Case enumMaterialType.esoff_balk

                For i = 3 To 5
                    MATT(i) = 0.0F
                Next i

                BERNDZ(MATT(1), MATT(7), NDZ)

        End Select

        ' Strip height, e.g. 0.045 / 45 = 0.001.
        DZ = MATT(1) / NDZ

        If TVRTYP = enumMaterialType.ePlattbalk Then

            ' Depth below the first MATT(4), over which the width tapers.
            HY(1) = MATT(1) - MATT(4)

            For i = 1 To NDZ

                FactOff = (i - AY) * DZ

                If FactOff < MATT(4) Then

                    BZ(i) = MATT(3)

                Else

                    ' Linear taper from MATT(5) at depth MATT(4) down to MATT(2) at the full
                    ' height MATT(1).
                    BZ(i) = MATT(5) - (MATT(5) - MATT(2)) * ((FactOff - MATT(4)) / HY(1))

                End If

            Next

        Else

            For i = 1 To NDZ

                ' Each strip is sampled at its mid-height, (i − 0.5)·DZ.
                FactOff = (i - AY) * DZ

                ' Width is MATT(3) within the first MATT(4), then changes linearly to MATT(2) over
                ' MATT(5). The far end mirrors this with MATT(6), MATT(7) and MATT(8). When
                ' MATT(5) or MATT(8) is zero, its taper branch cannot be reached, so there is no
                ' division by zero there. With everything zeroed except 1 and 2, every strip gets
                ' MATT(2).
                If FactOff < MATT(4) Then

                    BZ(i) = MATT(3)

                ElseIf FactOff < MATT(4) + MATT(5) Then

                    ' Example: MATT(3) 0.4, MATT(2) 0.2, MATT(4) 0.1, MATT(5) 0.1; at depth 0.15
                    ' the width is 0.4 − 0.2·0.5 = 0.3.
                    BZ(i) = MATT(3) + (MATT(2) - MATT(3)) * ((FactOff - MATT(4)) / MATT(5))

                ElseIf FactOff > MATT(1) - MATT(7) Then

                    BZ(i) = MATT(6)

                ElseIf FactOff > MATT(1) - (MATT(7) + MATT(8)) Then

                    BZ(i) = MATT(6) + (MATT(2) - MATT(6)) * ((MATT(1) - (FactOff + MATT(7))) / MATT(8))

                Else

                    BZ(i) = MATT(2)

                End If

            Next

        End If
    End Sub
    ''' <summary>
    ''' Tries strip counts NBX from MaxNdz − 50 to MaxNdz. For each count, Xd is the step that fits
    ''' a whole number of strips into T, and the count whose leftover |floor(H/Xd)·Xd − H| is
    ''' smallest is kept. The search stops once the leftover is below H·1e-5. NDZ changes only if
    ''' some count leaves less than H. For a candidate of 100 with H 0.5 and T 0.1: 20 strips in T,
    ''' Xd 0.005, leftover 0.
    ''' </summary>
    Public Shared Sub BERNDZ(ByRef H As Single, _
                             ByRef T As Single, _
                             ByRef NDZ As Integer)

        Dim Xd As Single

        Dim YDX As Single = H

        For NBX = clsMaterialRow.MaxNdz - 50 To clsMaterialRow.MaxNdz

            Xd = T / Int((T / H) * NBX)

            Xd = Math.Abs(Int((H / Xd)) * Xd - H)

            If YDX > Xd Then

                YDX = Xd

                NDZ = NBX

                If YDX < H * 0.00001 Then

                    Exit Sub

                End If

            End If

        Next

    End Sub
    ''' <summary>
    ''' Recalculates the row before copying out its moduli, IY and area. An unknown key returns
    ''' False and leaves the outputs as they were.
    ''' </summary>
    Public Shared Function CalcIyArea(ByVal TVRDNR_base_1 As Integer, _
                        ByRef EM As Single, _
                             ByRef GM As Single, _
                             ByRef IY As Single, _
                             ByRef AREA As Single) As Boolean

        If buffer.ContainsKey(TVRDNR_base_1) Then
            With buffer(TVRDNR_base_1)
                .CalcIyArea()
                EM = .Emodul
                GM = .Gmodul
                IY = .IY
                AREA = .Area
            End With
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Midpoint integration over the strips: area is ΣBZ·DZ, ZTP is the first moment divided by
    ''' area (on the same z axis as MakeBz), and IY is shifted to the centroid as ΣZ²dA − A·ZTP².
    ''' Each strip counts as a line at its centre, so one strip of width 0.2 and DZ 0.1 gives A
    ''' 0.02, ZTP 0.05 and IY 0; accuracy comes from many strips.
    ''' </summary>
    Public Shared Sub IATVR(ByRef BZ() As Single, _
                            ByRef DZ As Single, _
                            ByRef NDZ As Integer, _
                            ByRef IY As Single, _
                            ByRef AREA As Single, _
                            ByRef ZTP As Single)

        Const FF As Single = 0.5F
        Dim dA, Z As Single
        Dim ZAREA, ZZAREA As Single

        AREA = 0

        ZAREA = 0

        ZZAREA = 0

        For i = 1 To NDZ

            Z = (i - FF) * DZ

            dA = BZ(i) * DZ

            AREA += dA

            ZAREA += Z * dA

            ZZAREA += Z * Z * dA

        Next

        ZTP = ZAREA / AREA
        IY = ZZAREA - AREA * CSng(ZTP ^ 2)
    End Sub
    Public Shared Sub Clear()
        buffer.Clear()
    End Sub
    ''' <summary>
    ''' Passes Nothing as the description. A save then stores a row with no description, and a load
    ''' drops the description it reads.
    ''' </summary>
    Public Shared Sub MTRLFIL(ByRef key_base_1 As Integer, _
                                        ByRef TYP As enumMaterialType, _
                                         ByRef EM As Single, _
                                         ByRef GM As Single, _
                                         ByRef TVRBUF As Single(), _
                                         ByRef COMND As String)

        MTRLFIL(key_base_1, Nothing, TYP, EM, GM, TVRBUF, COMND)

    End Sub
    Public Shared Sub MTRLFIL(ByRef key_base_1 As Integer, _
                                        ByRef Desc As String, _
                                             ByRef TYP As enumMaterialType, _
                                             ByRef EM As Single, _
                                             ByRef GM As Single, _
                                             ByRef TVRBUF As Single(), _
                                             ByRef COMND As String)
        If COMND = "LOAD" Then
            load(key_base_1, Desc, TYP, EM, GM, TVRBUF)
        Else
            save(key_base_1, Desc, TYP, EM, GM, TVRBUF)
        End If
    End Sub
End Class
