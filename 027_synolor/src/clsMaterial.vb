''' <summary>
''' Keeps cross-section records in a shared table keyed by section number, and turns their geometry
''' into section properties and report tables. Callers store and fetch records through DataAccess,
''' save and the load overloads. These copy fields in or out by reference and return False for a
''' missing key. MakeBz slices a section's height into NDZ horizontal strips and fills BZ with each
''' strip's width, using BERNDZ to pick a strip count that fits a flange thickness. IATVR sums those
''' strips into area, centroid depth and moment of inertia. MaterialReport walks the table in
''' ascending key order and prints one table per kind of section, while Clear empties the shared
''' table for all of these methods.
''' </summary>
Public Class clsMaterial

    ''' <summary>
    ''' Sorted by key, so every report lists sections in ascending section number; save replaces an
    ''' existing entry instead of failing on a duplicate key.
    ''' </summary>
    Public Shared buffer As New SortedDictionary(Of Integer, clsMaterialRow)

    Public Shared Sub MaterialReport(Optional bPrintIa As Boolean = False)
        ' With bPrintIa, only concrete rows flagged IA are printed, in one table that adds inertia
        ' and area; otherwise four tables are printed for concrete, timber, inertia-and-area and
        ' steel rows, each filtered by its own flag.
        If bPrintIa Then
            Dim Rubrik As String() = New String() {"Tvärsnitt betong..@",
                  "Rekt=1 T-tvr=2  L-tvr=3  Soff=4  Cirk=5  I-tvr=6  Platta=7 ",
                  "Tvärsnitt... E-modul   h     bw  bfök  tök tsök bfuk tuk  tsuk  I-x *10-8  Area *10-4",
                  "  nr    typ   GPa      mm    mm   mm   mm   mm   mm   mm   mm        m4       m²  "}
            cyraDex.Doc.BeginTable(10)
            For Each kvp As KeyValuePair(Of Integer, clsMaterialRow) In buffer
                Dim vMt As clsMaterialRow = kvp.Value
                With vMt
                    If .IA Then
                        ' PrintHeading is asked once per printed row and heading text is added
                        ' only when it returns True, so a table with no matching rows gets no
                        ' heading.
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2) : cyraDex.Doc.AddText(Rubrik(0))
                            cyraDex.Doc.AddRows(1) : cyraDex.Doc.AddText(Rubrik(1))
                            cyraDex.Doc.AddRows(1) : cyraDex.Doc.AddText(Rubrik(2)) : cyraDex.Doc.AddText(Rubrik(3))
                        End If
                        ' IY and Area are recomputed from the row before they are printed.
                        vMt.CalcIyArea()
                        ' Each value-taking descriptor pairs with one argument in order, while X
                        ' and T entries only move the column. Values are scaled to the heading
                        ' units: Emodul by 1e-6 for GPa, dimensions by 1000 for mm, IY by 1e8 and
                        ' Area by 1e4 for the *10-8 and *10-4 columns, so h = 0.3 prints as 300.
                        cyraDex.Doc.AddWrite({"I4", "5X", "I2", "F8.1", "2X", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F12.1", "F8.1"},
                     kvp.Key, .typ, .Emodul * 0.000001, .h * 1000, .bw * 1000, .bfok * 1000, .tok * 1000, .tsok * 1000, .bfuk * 1000, .tuk * 1000, .tsuk * 1000, .IY * 100000000.0, .Area * 10000)
                    End If
                End With
                vMt = Nothing
            Next
            cyraDex.Doc.EndTable()
        Else
            Dim Rubrik As String() = New String() {"Tvärsnitt betong..@",
                  "Rekt=1 T-tvr=2  L-tvr=3  Soff=4  Cirk=5  I-tvr=6  Platta=7 ",
                  "Tvärsnitt... E-modul   h    bw  bfök tök  tsök bfuk tuk  tsuk",
                  "  nr    typ   GPa      mm   mm   mm   mm   mm   mm   mm   mm "}
            cyraDex.Doc.BeginTable(10)
            For Each kvp As KeyValuePair(Of Integer, clsMaterialRow) In buffer
                Dim vMt As clsMaterialRow = kvp.Value
                With vMt
                    If .Matt Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2) : cyraDex.Doc.AddText(Rubrik(0))
                            cyraDex.Doc.AddRows(1) : cyraDex.Doc.AddText(Rubrik(1))
                            cyraDex.Doc.AddRows(1) : cyraDex.Doc.AddText(Rubrik(2)) : cyraDex.Doc.AddText(Rubrik(3))
                        End If
                        cyraDex.Doc.AddWrite({"I4", "5X", "I2", "F8.1", "2X", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0", "F5.0"}, kvp.Key, .typ, .Emodul * 0.000001, .h * 1000, .bw * 1000, .bfok * 1000, .tok * 1000, .tsok * 1000, .bfuk * 1000, .tuk * 1000, .tsuk * 1000)
                    End If
                End With
                vMt = Nothing 'Frigör minne
            Next
            cyraDex.Doc.EndTable()

            Rubrik = {"Tvärsnitt trä.@",
                  "Tvärsnitt.................. E-modul    h    bw  ",
                  "  nr                            GPa    mm   mm "}
            cyraDex.Doc.BeginTable(10)
            For Each kvp As KeyValuePair(Of Integer, clsMaterialRow) In buffer
                Dim vMt As clsMaterialRow = kvp.Value
                With vMt
                    If .Tra Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2) : cyraDex.Doc.AddText(Rubrik(0))
                            cyraDex.Doc.AddRows(1) : cyraDex.Doc.AddText(Rubrik(1))
                            cyraDex.Doc.AddText(Rubrik(2))
                        End If
                        ' Timber rows print the description instead of the type code, and only h
                        ' and bw of the geometry.
                        cyraDex.Doc.AddWrite({"I4", "2X", "A", "T29", "F8.1", "F5.0", "F5.0"}, kvp.Key, .Desc, .Emodul * 0.000001, .h * 1000, .bw * 1000)
                    End If
                End With
                vMt = Nothing 'Frigör minne
            Next
            cyraDex.Doc.EndTable()

            Rubrik = {"Tvärsnitt.@",
                  "Tvärsnitt...  E-modul    I-x *10-8    Area *10-4  ",
                  "  nr           GPa          m4           m²       "}
            cyraDex.Doc.BeginTable(5)
            For Each kvp As KeyValuePair(Of Integer, clsMaterialRow) In buffer
                Dim vMt As clsMaterialRow = kvp.Value
                With vMt
                    If .IyArea Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2) : cyraDex.Doc.AddText(Rubrik(0))
                            cyraDex.Doc.AddRows(1) : cyraDex.Doc.AddText(Rubrik(1))
                            cyraDex.Doc.AddText(Rubrik(2))
                        End If
                        vMt.CalcIyArea()
                        cyraDex.Doc.AddWrite({"I4", "7X", "F10.1", "F12.1", "F13.1"}, kvp.Key, .Emodul * 0.000001, .IY * 100000000.0, .Area * 10000.0)
                    End If
                End With
                vMt = Nothing 'Frigör minne
            Next
            cyraDex.Doc.EndTable()

            Rubrik = {"Tvärsnitt stål.@",
                  "Tvärsnitt...  E-modul  Profil                I-x *10-8    Area *10-4  ",
                  " grupp         GPa                               m4           m²      "}
            cyraDex.Doc.BeginTable(5)
            For Each kvp As KeyValuePair(Of Integer, clsMaterialRow) In buffer
                Dim vMt As clsMaterialRow = kvp.Value
                With vMt
                    If .StalProfil Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(1) : cyraDex.Doc.AddText(Rubrik(0))
                            cyraDex.Doc.AddRows(1) : cyraDex.Doc.AddText(Rubrik(1))
                            cyraDex.Doc.AddText(Rubrik(2))
                        End If
                        vMt.CalcIyArea()
                        ' The steel description is placed by T24, and inertia and area start from
                        ' T40.
                        cyraDex.Doc.AddWrite({"I4", "7X", "F10.1", "T24", "A", "T40", "F12.1", "F13.1"}, kvp.Key, .Emodul * 0.000001, .Desc, .IY * 100000000.0, .Area * 10000.0)
                    End If
                End With
                vMt = Nothing 'Frigör minne
            Next
            cyraDex.Doc.EndTable()
        End If

    End Sub

    ''' <summary>
    ''' Any COMND other than LOAD, including an empty one, saves. The Boolean result is dropped, so
    ''' a LOAD miss leaves the ByRef arguments as they were.
    ''' </summary>
    Public Shared Sub DataAccess(ByRef key_base_1 As Integer, ByRef Desc As String, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single, ByRef COMND As String)
        If COMND = "LOAD" Then
            load(key_base_1, Desc, TYP, EM, GM, TVRBUF)
        Else
            save(key_base_1, Desc, TYP, EM, GM, TVRBUF)
        End If
    End Sub

    ''' <summary>
    ''' On a miss nothing is written and False is returned; on a hit TVRBUF receives the new array
    ''' made by ToArray, not the stored buffer.
    ''' </summary>
    Public Shared Function load(key_base_1 As Integer, ByRef desc As String, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single)
        If buffer.ContainsKey(key_base_1) Then
            Dim vMt As clsMaterialRow = buffer.Item(key_base_1)
            With vMt
                desc = .Desc
                TYP = .typ
                EM = .Emodul
                GM = .Gmodul
                TVRBUF = .TvrBuf.ToArray
            End With
            vMt = Nothing
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same lookup as the longer overload, without description and shear modulus.
    ''' </summary>
    Public Shared Function load(key_base_1 As Integer, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef TVRBUF() As Single)
        If buffer.ContainsKey(key_base_1) Then
            Dim vMt As clsMaterialRow = buffer.Item(key_base_1)
            With vMt
                TYP = .typ
                EM = .Emodul
                TVRBUF = .TvrBuf.ToArray
            End With
            vMt = Nothing
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' A fresh row is built from the arguments each time, so saving to an existing key replaces the
    ''' whole record; the result is always True.
    ''' </summary>
    Public Shared Function save(key_base_1 As Integer, desc As String, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single)
        Dim vMt As New clsMaterialRow(TYP, desc, EM, GM, TVRBUF)
        If buffer.ContainsKey(key_base_1) Then
            buffer.Item(key_base_1) = vMt
        Else
            buffer.Add(key_base_1, vMt)
        End If
        Return True
    End Function

    ''' <summary>
    ''' MATT(1) is the total height and MATT(2) the web width. MATT(3) to MATT(5) are the top flange
    ''' width, thickness and transition depth, and MATT(6) to MATT(8) the same for the bottom
    ''' flange, in the report's column order. BZ must hold indices 1 to NDZ.
    ''' </summary>
    Public Shared Sub MakeBz(ByRef TVRTYP As enumMaterialType, ByRef MATT() As Single, ByRef NDZ As Integer, ByRef BZ() As Single, ByRef DZ As Single)
        Dim vZfak As Single = 0.5F
        Dim biasLutn As Single
        Dim NDM As Integer() = New Integer() {100, 100, 100, 100, 100, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz}
        'Max 100 elem om C beräknas från NZ (MATT(1))
        Dim bias() As Single = New Single(3) {}
        Select Case TVRTYP
            Case enumMaterialType.eRegtangulart, enumMaterialType.eT_tvarsnitt, enumMaterialType.eKant_balk, enumMaterialType.eplatta : NDZ = 100
            Case Else : NDZ = clsMaterialRow.MaxNdz
        End Select
        ' Caps the count so strips are at least 0.001 thick: a height of 0.045 gives 45 strips,
        ' while 0.3 keeps 100 for a rectangle.
        NDZ = CInt(Math.Min(Math.Min(NDZ, MATT(1) / 0.001), clsMaterialRow.MaxNdz))
        ' Entries the section type lacks are zeroed, so the width branches below fall through to
        ' the web width; a rectangle or slab gets BZ = MATT(2) in every strip.
        Select Case TVRTYP
            Case enumMaterialType.eRegtangulart, enumMaterialType.eplatta
                For I As Integer = 3 To 8
                    MATT(I) = 0
                Next
            Case enumMaterialType.eKant_balk, enumMaterialType.eT_tvarsnitt
                For I As Integer = 6 To 8
                    MATT(I) = 0
                Next
                ' BERNDZ can replace the capped NDZ with a count from MaxNdz-50 to MaxNdz, chosen
                ' so strip boundaries fall on the flange thickness.
                BERNDZ(MATT(1), MATT(4), NDZ)
            Case enumMaterialType.esoff_balk
                For I As Integer = 3 To 5
                    MATT(I) = 0
                Next
                BERNDZ(MATT(1), MATT(7), NDZ)
        End Select

        DZ = MATT(1) / NDZ

        ' For ePlattbalk the width is MATT(3) down to depth MATT(4), then runs linearly from
        ' MATT(5) at the flange underside to MATT(2) at the bottom; h 0.5, MATT(4) 0.1, MATT(5)
        ' 0.3, MATT(2) 0.2 gives 0.25 at depth 0.3.
        If TVRTYP = enumMaterialType.ePlattbalk Then
            bias(1) = MATT(1) - MATT(4)
            For I As Integer = 1 To NDZ
                biasLutn = (I - vZfak) * DZ
                If biasLutn < MATT(4) Then
                    BZ(I) = MATT(3)
                Else
                    BZ(I) = MATT(5) - (MATT(5) - MATT(2)) * ((biasLutn - MATT(4)) / bias(1))
                End If
            Next
        Else
            For I As Integer = 1 To NDZ
                ' Each strip is sampled at its midpoint depth from the top, so strip 1 sits at
                ' DZ/2.
                biasLutn = (I - vZfak) * DZ
                If biasLutn < MATT(4) Then
                    BZ(I) = MATT(3)
                ElseIf biasLutn < (MATT(4) + MATT(5)) Then
                    BZ(I) = MATT(3) + (MATT(2) - MATT(3)) * ((biasLutn - MATT(4)) / MATT(5))
                ElseIf biasLutn > (MATT(1) - MATT(7)) Then
                    BZ(I) = MATT(6)
                ElseIf biasLutn > (MATT(1) - (MATT(7) + MATT(8))) Then
                    BZ(I) = MATT(6) + (MATT(2) - MATT(6)) * ((MATT(1) - (biasLutn + MATT(7))) / MATT(8))
                Else
                    BZ(I) = MATT(2)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Tries strip counts from MaxNdz-50 to MaxNdz and keeps the one whose strip thickness fits T a
    ''' whole number of times and leaves the smallest leftover when stacked into H. NDZ is written
    ''' only when a candidate beats the best so far, which starts at H.
    ''' </summary>
    Public Shared Sub BERNDZ(ByRef H As Single, ByRef T As Single, ByRef NDZ As Integer)
        Dim DIFF As Single
        Dim DIFFIL As Single = H
        For NDZL As Integer = (clsMaterialRow.MaxNdz - 50) To clsMaterialRow.MaxNdz
            ' Strip thickness that divides T exactly into Int(T/H*NDZL) strips.
            DIFF = T / Int(T / H * NDZL)
            DIFF = Math.Abs(Int(H / DIFF) * DIFF - H)
            If DIFFIL > DIFF Then
                DIFFIL = DIFF
                NDZ = NDZL
                ' Stops at the first near-exact fit: for H 0.5 and T 0.1, a candidate of 200 gives
                ' strips of 0.0025 that fit 40 times in T and 200 times in H.
                If DIFFIL < (H * 0.00001) Then Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Recomputes the row's inertia and area and copies them out with both moduli; returns False
    ''' and leaves the outputs untouched when the section number is absent.
    ''' </summary>
    Public Shared Function CalcIyArea(TVRDNR_base_1 As Integer, ByRef EM As Single, ByRef GM As Single, ByRef IY As Single, ByRef AREA As Single) As Boolean
        If buffer.ContainsKey(TVRDNR_base_1) Then
            Dim vMt As clsMaterialRow = buffer.Item(TVRDNR_base_1)
            vMt.CalcIyArea()
            EM = vMt.Emodul
            GM = vMt.Gmodul
            IY = vMt.IY
            AREA = vMt.Area
            vMt = Nothing
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sums area, first moment and second moment about the top edge with each strip at its
    ''' midpoint, then gives ZTP as centroid depth from the top and IY about the centroid by the
    ''' parallel-axis shift. No bz·DZ³/12 term is added per strip, so a 0.1 by 0.3 rectangle in 100
    ''' strips gives IY just below 2.25e-4.
    ''' </summary>
    Public Shared Sub IATVR(ByRef BZ() As Single, ByRef DZ As Single, ByRef NDZ As Integer, ByRef IY As Single, ByRef AREA As Single, ByRef ZTP As Single)
        'Parallella snitt antas !
        Dim IZZ, DZhalv, DI, DA, IA As Single
        DZhalv = 0.5F
        AREA = 0
        IA = 0
        IZZ = 0
        For I As Integer = 1 To NDZ
            DI = (I - DZhalv) * DZ
            DA = BZ(I) * DZ
            AREA = AREA + DA
            IA = IA + DI * DA
            IZZ = IZZ + DI * DI * DA
        Next
        ZTP = IA / AREA
        IY = IZZ - AREA * CSng(ZTP ^ 2)
    End Sub

    ''' <summary>
    ''' After this, load and CalcIyArea return False until sections are saved again.
    ''' </summary>
    Public Shared Sub Clear()
        buffer.Clear()
    End Sub

#Region "OBSOLETE"
    ''' <summary>
    ''' Passes Nothing as description, so a save through this overload stores Nothing and a load
    ''' discards the description.
    ''' </summary>
    Public Shared Sub MTRLFIL(ByRef key_base_1 As Integer, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single, ByRef COMND As String)
        Dim Desc As String = Nothing
        MTRLFIL(key_base_1, Desc, TYP, EM, GM, TVRBUF, COMND)
    End Sub

    ''' <summary>
    ''' Behaves exactly like DataAccess.
    ''' </summary>
    Public Shared Sub MTRLFIL(ByRef key_base_1 As Integer, ByRef Desc As String, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single, ByRef COMND As String)
        If COMND = "LOAD" Then
            load(key_base_1, Desc, TYP, EM, GM, TVRBUF)
        Else
            save(key_base_1, Desc, TYP, EM, GM, TVRBUF)
        End If
    End Sub
#End Region 'OBSOLETE
End Class
