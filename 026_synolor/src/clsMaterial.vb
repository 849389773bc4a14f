' Keeps material and cross-section rows in a shared table keyed by section number and works on
' them. MTRLFIL and DataAccess route "LOAD" and "SAVE" to load and save, MaterialReport prints the
' flagged rows as fixed-format tables, and CalcIyArea returns stiffness data for one row. MakeBz
' picks the strip count NDZ, using BERNDZ for flanged shapes, and fills the strip widths BZ and
' strip height DZ. IATVR then integrates those strips into area, centroid and second moment.
Imports System.Drawing.Drawing2D

Public Class clsMaterial
    ''' <summary>
    ''' Shared by every caller; SortedDictionary yields keys in ascending order, so each report loop
    ''' lists rows by section number. A key holds at most one row.
    ''' </summary>
    Public Shared buffer As SortedDictionary(Of Integer, clsMaterialRow) = New SortedDictionary(Of Integer, clsMaterialRow)
    Public Shared Sub MaterialReport(Optional bPrintIa As Boolean = False)
        If bPrintIa Then
            Dim sHead() As String = {"Tvärsnitt betong..@", "Rekt=1 T-tvr=2  L-tvr=3  Soff=4  Cirk=5  I-tvr=6  Platta=7 ", "Tvärsnitt... E-modul   h     bw  bfök  tök tsök bfuk tuk  tsuk  I-x *10-8  Area *10-4", "  nr    typ   GPa      mm    mm   mm   mm   mm   mm   mm   mm        m4       m²  "}
            cyraDex.Doc.BeginTable(10)
            For Each kvp As KeyValuePair(Of Integer, clsMaterialRow) In buffer
                With kvp.Value
                    If .IA Then
                        ' The heading block is written only when PrintHeading(1) returns True, and
                        ' the call is made only once a matching row is found. A table with no such
                        ' rows therefore gets no heading lines.
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)
                            cyraDex.Doc.AddText(sHead(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sHead(1))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sHead(2))
                            cyraDex.Doc.AddText(sHead(3))
                        End If
                        .CalcIyArea()
                        ' Values are scaled to the heading units: Emodul times 1e-6 for GPa,
                        ' lengths times 1000 for mm (h = 0.45 prints as 450), IY times 1e8 and
                        ' Area times 1e4 for the *10-8 m4 and *10-4 m² columns.
                        cyraDex.Doc.AddWrite({"I4", "5X", "I2", "F8.1", "2X", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F12.1", "F8.1"},
                                            kvp.Key, .typ, .Emodul * 1e-6, .h * 1000, .bw * 1000, .bfok * 1000, .tok * 1000, .tsok * 1000, .bfuk * 1000, .tuk * 1000, .tsuk * 1000, .IY * 1E+08, .Area * 10000)
                    End If
                End With
            Next
            cyraDex.Doc.EndTable()
        Else
            Dim sHead() As String = {"Tvärsnitt betong..@", "Rekt=1 T-tvr=2  L-tvr=3  Soff=4  Cirk=5  I-tvr=6  Platta=7 ", "Tvärsnitt... E-modul   h    bw  bfök tök  tsök bfuk tuk  tsuk", "  nr    typ   GPa      mm   mm   mm   mm   mm   mm   mm   mm "}
            cyraDex.Doc.BeginTable(10)
            For Each kvp As KeyValuePair(Of Integer, clsMaterialRow) In buffer
                With kvp.Value
                    If .Matt Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)
                            cyraDex.Doc.AddText(sHead(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sHead(1))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sHead(2))
                            cyraDex.Doc.AddText(sHead(3))
                        End If
                        cyraDex.Doc.AddWrite({"I4", "5X", "I2", "F8.1", "2X", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0"},
                                                                kvp.Key, .typ, .Emodul * 1e-6, .h * 1000, .bw * 1000, .bfok * 1000, .tok * 1000, .tsok * 1000, .bfuk * 1000, .tuk * 1000, .tsuk * 1000)
                    End If
                End With
            Next
            cyraDex.Doc.EndTable()
            Dim sHead_1() As String = {"Tvärsnitt trä.@", "Tvärsnitt.................. E-modul    h    bw  ", "  nr                            GPa    mm   mm "}
            cyraDex.Doc.BeginTable(10)
            For Each kvp As KeyValuePair(Of Integer, clsMaterialRow) In buffer
                With kvp.Value
                    If .Tra Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)
                            cyraDex.Doc.AddText(sHead_1(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sHead_1(1))
                            cyraDex.Doc.AddText(sHead_1(2))
                        End If
                        cyraDex.Doc.AddWrite({"I4", "2X", "A", "T29", "F8.1", "F5.0", "F5.0"}, kvp.Key, .Desc, .Emodul * 1e-6, .h * 1000, .bw * 1000)
                    End If
                End With
            Next
            cyraDex.Doc.EndTable()

            Dim sHead_S() As String = {"Tvärsnitt.@", "Tvärsnitt...  E-modul    I-x *10-8    Area *10-4  ", "  nr           GPa          m4           m²       "}
            cyraDex.Doc.BeginTable(5)
            For Each kvp As KeyValuePair(Of Integer, clsMaterialRow) In buffer
                With kvp.Value
                    If .IyArea Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)
                            cyraDex.Doc.AddText(sHead_S(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sHead_S(1))
                            cyraDex.Doc.AddText(sHead_S(2))
                        End If
                        .CalcIyArea()
                        cyraDex.Doc.AddWrite({"I4", "7X", "F10.1", "F12.1", "F13.1"}, kvp.Key, .Emodul * 1e-6, .IY * 1E+08, .Area * 1E+04)
                    End If
                End With
            Next
            cyraDex.Doc.EndTable()

            Dim sHead_S1() As String = {"Tvärsnitt stål.@", "Tvärsnitt...  E-modul  Profil                I-x *10-8    Area *10-4  ", " grupp         GPa                               m4           m²      "}
            cyraDex.Doc.BeginTable(5)
            For Each kvp As KeyValuePair(Of Integer, clsMaterialRow) In buffer
                With kvp.Value
                    If .StalProfil Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sHead_S1(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sHead_S1(1))
                            cyraDex.Doc.AddText(sHead_S1(2))
                        End If
                        .CalcIyArea()
                        cyraDex.Doc.AddWrite({"I4", "7X", "F10.1", "T24", "A", "T40", "F12.1", "F13.1"}, kvp.Key, .Emodul * 1e-6, .Desc, .IY * 1E+08, .Area * 1E+04)
                    End If
                End With
            Next
            cyraDex.Doc.EndTable()


        End If
    End Sub
    ''' <summary>
    ''' Any COMND other than exactly "LOAD" saves.
    ''' </summary>
    Public Shared Sub DataAccess(ByRef key_base_1 As Integer,
                                 ByRef [Desc] As String,
                                 ByRef TYP As enumMaterialType,
                                 ByRef EM As Single,
                                 ByRef GM As Single,
                                 ByRef TVRBUF() As Single,
                                 ByRef COMND As String)
        If COMND = "LOAD" Then
            load(key_base_1, [Desc], TYP, EM, GM, TVRBUF)
        Else
            save(key_base_1, [Desc], TYP, EM, GM, TVRBUF)
        End If
    End Sub
    '
    ' Load
    '
    Public Shared Function load(ByVal key_base_1 As Integer,
                        ByRef [desc] As String,
                        ByRef TYP As enumMaterialType,
                        ByRef EM As Single,
                        ByRef GM As Single,
                        ByRef TVRBUF() As Single)
        ' A missing key returns False and leaves every ByRef argument as it was, so callers must
        ' check the result before using them.
        If buffer.ContainsKey(key_base_1) Then
            Dim row As clsMaterialRow = buffer.Item(key_base_1)
            With row
                desc = .Desc
                TYP = .typ
                EM = .Emodul
                GM = .Gmodul
                ' ToArray hands out a new array, so later changes to TVRBUF do not reach the
                ' stored row.
                TVRBUF = .TvrBuf.ToArray
            End With
            row = Nothing
            Return True
        End If
        Return False
    End Function

    Public Shared Function load(ByVal key_base_1 As Integer,
                        ByRef TYP As enumMaterialType,
                        ByRef EM As Single,
                        ByRef TVRBUF() As Single)
        If buffer.ContainsKey(key_base_1) Then
            Dim row As clsMaterialRow = buffer.Item(key_base_1)
            With row
                TYP = .typ
                EM = .Emodul
                TVRBUF = .TvrBuf.ToArray
            End With
            row = Nothing
            Return True
        End If
        Return False
    End Function
    '
    ' Save
    '
    Public Shared Function save(ByVal key_base_1 As Integer,
                        ByVal [desc] As String,
                        ByRef TYP As enumMaterialType,
                        ByRef EM As Single,
                        ByRef GM As Single,
                        ByRef TVRBUF() As Single)
        ' A new row is built on each save and replaces any earlier row under the same key
        ' outright; it is never updated field by field.
        Dim row As clsMaterialRow = New clsMaterialRow(TYP, [desc], EM, GM, TVRBUF)
        If buffer.ContainsKey(key_base_1) Then
            buffer.Item(key_base_1) = row
        Else
            buffer.Add(key_base_1, row)
        End If
        Return True
    End Function
    ''' <summary>
    ''' MATT(1) is the total height and MATT(2) to MATT(8) are widths and thicknesses. BZ must have
    ''' room for indices 1 to NDZ. MATT is changed in place, so dimensions zeroed below stay zero
    ''' for the caller.
    ''' </summary>
    Public Shared Sub MakeBz(ByRef TVRTYP As enumMaterialType, ByRef MATT() As Single, ByRef NDZ As Integer, ByRef BZ() As Single, ByRef DZ As Single)
        Dim Z1 As Single
        Dim ZN(3) As Single
        Dim NDZSV As Single = 0.5
        Dim NDZ_SOK() As Integer = {100, 100, 100, 100, 100, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz}
        '---------------------------------------------------------
        '                INELAST TVÄRSNITT
        '---------------------------------------------------------
        '---------------------------------------------------------
        '     INELAST TVÄRSNITT  +  BREDD BZ  + AREA  DZ
        '---------------------------------------------------------
        Select Case TVRTYP
            Case enumMaterialType.eRegtangulart, enumMaterialType.eT_tvarsnitt, enumMaterialType.eKant_balk, enumMaterialType.eplatta
                ' --------------------------------------------------------
                '    NDZ ändras så att Z-H/NDZ <= 0.001 meters
                '  --------------------------------------------------------
                NDZ = 100
            Case Else
                ' -------------------------------------------------------
                '   NDZ ändras så att Z-H/NDZ <= 0.001 meters
                ' --------------------------------------------------------
                NDZ = clsMaterialRow.MaxNdz
        End Select
        ' Caps the count so strips are at least 1 mm tall for a height in metres: H = 0.05 gives
        ' 50 strips instead of 100. A height under 0.0005 rounds to 0 strips, DZ then stops being
        ' a finite number, and the BZ loops do nothing.
        NDZ = CInt(Math.Min(Math.Min(CDbl(NDZ), CDbl(MATT(1) / 0.001)), clsMaterialRow.MaxNdz))
        ' --------------------------------------------------------
        '  SÄTT VISSA PARAMETRAR TILL NOLL
        '  --------------------------------------------------------
        Select Case TVRTYP
            ' With dimensions 3 to 8 zeroed, every width test below fails except the last, so
            ' rectangles and slabs get BZ = MATT(2) on every strip.
            Case enumMaterialType.eRegtangulart, enumMaterialType.eplatta
                For I As Integer = 3 To 8
                    MATT(I) = 0
                Next
            ' T and edge beams lose the top flange and keep the bottom flange MATT(3) over
            ' MATT(4). BERNDZ runs after the cap above and may replace NDZ, so its strip count can
            ' exceed the 1 mm limit.
            Case enumMaterialType.eT_tvarsnitt, enumMaterialType.eKant_balk
                For I As Integer = 6 To 8
                    MATT(I) = 0
                Next
                BERNDZ(MATT(1), MATT(4), NDZ)
            Case enumMaterialType.esoff_balk
                For I As Integer = 3 To 5
                    MATT(I) = 0
                Next
                BERNDZ(MATT(1), MATT(7), NDZ)
        End Select
        ' Strip height: H = 0.4 with NDZ = 100 gives DZ = 0.004, and the first strip centre lies
        ' at 0.002.
        DZ = MATT(1) / NDZ
        '  ---------------------------------------------
        '   BERÄKNA BZ
        '  ---------------------------------------------
        If TVRTYP = enumMaterialType.ePlattbalk Then
            ZN(1) = MATT(1) - MATT(4)
            For I As Integer = 1 To NDZ
                Z1 = (I - NDZSV) * DZ ' ZETA
                If Z1 < MATT(4) Then
                    BZ(I) = MATT(3)
                Else
                    BZ(I) = MATT(5) - (MATT(5) - MATT(2)) * ((Z1 - MATT(4)) / ZN(1))
                End If
            Next
        Else
            For I As Integer = 1 To NDZ
                Z1 = (I - NDZSV) * DZ ' ZETA
                ' Widths are taken at each strip centre (I - 0.5)*DZ. Moving upward they come from
                ' the bottom flange, its taper, the web width MATT(2), the taper under the top
                ' flange and the top flange.
                If Z1 < MATT(4) Then
                    BZ(I) = MATT(3)
                ElseIf Z1 < MATT(4) + MATT(5) Then
                    'UNDRE VINGE
                    BZ(I) = MATT(3) + (MATT(2) - MATT(3)) * ((Z1 - MATT(4)) / MATT(5))
                ElseIf Z1 > MATT(1) - MATT(7) Then
                    '    ÖVRE VINGE
                    BZ(I) = MATT(6)
                ElseIf Z1 > MATT(1) - (MATT(7) + MATT(8)) Then
                    ' At the top flange edge, Z1 = MATT(1) - MATT(7), the factor is 0 and the
                    ' width is MATT(6). MATT(8) lower, the factor is 1 and the width is MATT(2).
                    BZ(I) = MATT(6) + (MATT(2) - MATT(6)) * ((MATT(1) - (Z1 + MATT(7))) / MATT(8))
                Else
                    BZ(I) = MATT(2)
                End If
            Next
        End If
        ' --------------------------------------------------------
        '   BZ och DZ beräknade
        '  --------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Tries II from MaxNdz - 50 to MaxNdz. Int(T/H*II) counts whole strips of size H/II inside T,
    ''' and LM, which is T divided by that count, splits T exactly. EPSV is how far whole LM steps
    ''' miss H. The II with the smallest EPSV goes into NDZ, and the search stops once EPSV is below
    ''' H*0.00001.
    ''' </summary>
    Public Shared Sub BERNDZ(ByRef H As Single, ByRef T As Single, ByRef NDZ As Integer)

        ' *******************************************************
        ' BERÄKNA  NDZ  SÅ ATT  EPSV < 0.00001*H
        ' SVEPPMÅTT  EPSV = H - LÄNGDMÅTT/NDZ*HELTAL
        ' LÄNGDMÅTT = T/HELTAL
        ' NDZ = INTERVALLTAL PÅ UNDERINDELNINGEN
        ' INPUT ÄR  H = ARNS  HÖJD
        '           T = ARNS VINGTJOCKLEK
        '           NDZ = ANV. DELAREAN
        '
        ' *******************************************************
        Dim EPSV As Single
        Dim EPSVS As Single
        Dim LM As Single
        EPSVS = H
        ' When T/H*II is a whole number k, LM = T/k = H/II and EPSV is zero up to rounding, so
        ' that II ends the search. If T is so thin that no whole strip fits for any II, LM is
        ' infinite and EPSV is NaN, so NDZ keeps its incoming value.
        For II As Integer = clsMaterialRow.MaxNdz - 50 To clsMaterialRow.MaxNdz
            LM = T / Int(T / H * II)
            EPSV = Math.Abs(Int(H / LM) * LM - H)
            '  ------------------------------------------------------
            '  ÄNR  III - KVOT=0 OCH EPS = LM => KVOT=III
            '  I  SISTA UNDERINDELN ÄR DÄREF LM MINDRE
            '  ------------------------------------------------------
            If EPSVS > EPSV Then
                EPSVS = EPSV
                NDZ = II
                If EPSVS < H * 0.00001 Then
                    Exit Sub
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Refreshes the row's IY and Area and copies E, G, IY and Area out. A missing key returns
    ''' False and leaves the outputs unchanged.
    ''' </summary>
    Public Shared Function CalcIyArea(TVRDNR_base_1 As Integer,
                                      ByRef EM As Single,
                                      ByRef GM As Single,
                                      ByRef IY As Single,
                                      ByRef AREA As Single) As Boolean
        Dim row As clsMaterialRow
        If buffer.ContainsKey(TVRDNR_base_1) Then
            row = buffer.Item(TVRDNR_base_1)
            row.CalcIyArea()
            EM = row.Emodul
            GM = row.Gmodul
            IY = row.IY
            AREA = row.Area
            row = Nothing
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Midpoint-rule integration of the MakeBz strips about the bottom edge: area, first moment TS
    ''' and second moment ZS. ZTP = TS/AREA is the centroid height, and IY = ZS - AREA*ZTP² moves
    ''' the second moment to the centroid. Example: width 0.2, H = 0.4 and 100 strips give AREA
    ''' 0.08, ZTP 0.2 and IY about 0.001067.
    ''' </summary>
    Public Shared Sub IATVR(ByRef BZ() As Single, ByRef DZ As Single, ByRef NDZ As Integer, ByRef IY As Single, ByRef AREA As Single, ByRef ZTP As Single)
        Dim Z1, DZ_1, T, TS, ZS As Single
        '
        '   Beräkna area, statiska moment och tröghetsmoment
        '
        Dim NDZSV As Single = 0.5
        ' If AREA stays 0 (NDZ = 0 or all widths 0), ZTP is 0/0, which is NaN in Single
        ' arithmetic, and IY becomes NaN as well.
        AREA = 0
        TS = 0
        ZS = 0
        For I As Integer = 1 To NDZ
            Z1 = (I - NDZSV) * DZ
            DZ_1 = BZ(I) * DZ
            AREA = AREA + DZ_1
            TS += Z1 * DZ_1
            ZS += Z1 * Z1 * DZ_1

        Next
        '
        '   INERMONNET M OM TP - YTA
        '
        ZTP = TS / AREA
        '
        '    TREGHTSMOMENT M AVS TP-AXEL
        '
        IY = ZS - AREA * CSng(Math.Pow(ZTP, 2))
    End Sub
    ''' <summary>
    ''' Empties the table for every caller, since buffer is shared.
    ''' </summary>
    Public Shared Sub Clear()
        buffer.Clear()
    End Sub
    ''' <summary>
    ''' Passes Nothing as the description: a LOAD fills the other fields but drops the description,
    ''' and a SAVE stores a row with no description.
    ''' </summary>
    Public Shared Sub MTRLFIL(ByRef key_base_1 As Integer, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single, ByRef COMND As String)
        MTRLFIL(key_base_1, Nothing, TYP, EM, GM, TVRBUF, COMND)
    End Sub
    Public Shared Sub MTRLFIL(ByRef key_base_1 As Integer,
                              ByRef [Desc] As String,
                              ByRef TYP As enumMaterialType,
                              ByRef EM As Single,
                              ByRef GM As Single,
                              ByRef TVRBUF() As Single,
                              ByRef COMND As String)
        ' *******************************************************
        ' HÄMTAR ELLER SPARAR MATERIALDATA I EN LISTA.
        ' VID SPARNING ÖVERSKRIVS TIDIGARE SPARAD POST.
        ' COMND =  'SAVE' MATERIALDATA SPARAS
        '       =  'LOAD' MATERIALDATA HÄMTAS
        '  **********************************************************
        If COMND = "LOAD" Then
            [load](key_base_1, [Desc], TYP, EM, GM, TVRBUF)
        Else
            [save](key_base_1, [Desc], TYP, EM, GM, TVRBUF)
        End If
    End Sub


End Class
