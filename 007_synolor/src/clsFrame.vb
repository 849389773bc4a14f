' Solves a plane frame by the stiffness method, with three degrees of freedom per node (x, z,
' rotation), and writes input and result tables. Frame_calc first runs GENSTD, which saves
' normalized element and support records, then the load generators, then CalcRam. In CalcRam, BIK
' computes equivalent end loads, ASSVH assembles a banded matrix and load vectors, EGF drops
' restrained rows, LES solves by banded Cholesky and BSEK recovers end forces and reactions. All
' data sits in Shared dictionaries and in the Shared HLED array, which holds loads before LES and
' displacements after it. The report and combination methods read these stores, so they need a
' completed run.
Option Explicit On

''' <summary>
''' The element, support, load and result stores are Shared, so every instance of the class reads
''' and writes the same tables.
''' </summary>
Public Class clsFrame
    ''' <summary>
    ''' Shared load-file instances; Frame_calc asks them to generate the load cases, and RAMOUT asks
    ''' them to report.
    ''' </summary>
    Public Shared ForceFile As New clsForceFile
    Public Shared NodeForceFile As New clsNodeForceFile

    Public Shared SectionForces As New clsElementSectionForces
    Public Shared EdgeForce As New clsElementEdgeForce

    ''' <summary>
    ''' Set by Frame_calc through GENSTD: the element count, the support count and the highest node
    ''' number used by any element; the debug printers read them.
    ''' </summary>
    Public Shared NoOfElement As Integer
    Public Shared NoOfSupport As Integer
    Public Shared NoOfNodes As Integer
    ''' <summary>
    ''' Degrees of freedom per node: component 1 = x, 2 = z, 3 = rotation. The global DOF number is
    ''' (node - 1) * NFRI + component.
    ''' </summary>
    Private Const NFRI As Integer = 3

    Private Const MaxAntalKrafter = 50
    Public Const MaxAntalStanger = 150
    Public Const MaxAntalKnutar = 100
    ''' <summary>
    ''' Band width of the stiffness storage, (largest node-number difference on any element + 1) *
    ''' NFRI. CalcRam sets it before assembly.
    ''' </summary>
    Private MBREDD As Integer
    ''' <summary>
    ''' Shared (node, load case, component) array. ASSVH fills it with nodal loads, LES overwrites
    ''' them with nodal displacements, and DEFFIL reads or writes it afterwards. CalcRam
    ''' re-dimensions it on every solve.
    ''' </summary>
    Private Shared HLED As Single(,,)
    Private bDebugPrint As Boolean = False
    ''' <summary>
    ''' N1 is the number of element ends and N2 the DOFs per end, so element matrices are 6x6, with
    ''' the j-end entries at 1..3 and the k-end entries at 4..6.
    ''' </summary>
    Private Const N1 As Integer = 2
    Private Const N2 As Integer = 3

    ''' <summary>
    ''' Key for node loads: node number and load-case number. Default structure equality compares
    ''' both fields.
    ''' </summary>
    Public Structure structKnutLast_key
        Public KNUT As Integer
        Public HLED As Integer
        Public Sub New(ByRef KNUT As Integer, ByRef HLED As Integer)
            Me.KNUT = KNUT
            Me.HLED = HLED
        End Sub
    End Structure

    ''' <summary>
    ''' Holds the three global components (indices 1..3 of the caller's array) of the load on one
    ''' node in one load case.
    ''' </summary>
    Private Class clsKnutLastValue
        Private Px As Single
        Private Pz As Single
        Private [My] As Single

        Public Sub New(ByRef LSTXZY As Single())
            Px = LSTXZY(1)
            Pz = LSTXZY(2)
            Me.My = LSTXZY(3)
        End Sub
        Public Sub GetValues(ByRef LSTXZY As Single())
            LSTXZY(1) = Px
            LSTXZY(2) = Pz
            LSTXZY(3) = Me.My
        End Sub

        ''' <summary>
        ''' Adds to the stored components instead of replacing them, so repeated saves for the same
        ''' node and case accumulate.
        ''' </summary>
        Public Sub SetValues(ByRef LSTXZY As Single())
            Px += LSTXZY(1)
            Pz += LSTXZY(2)
            Me.My += LSTXZY(3)
        End Sub
    End Class

    ''' <summary>
    ''' Node loads per (node, load case). KnutLast fills it with SAVE; ASSVH, BSEK and the debug
    ''' printer read it.
    ''' </summary>
    Private Shared KnutLast_list As New Dictionary(Of structKnutLast_key, clsKnutLastValue)

    ''' <summary>
    ''' Key for end forces: element number and load-case number.
    ''' </summary>
    Public Structure structSekfil_key
        Public STNR As Integer
        Public HLED As Integer
        Public Sub New(ByRef STNR As Integer, ByRef HLED As Integer)
            Me.STNR = STNR
            Me.HLED = HLED
        End Sub

    End Structure
    ''' <summary>
    ''' Six end values in array order: 1..3 at end j and 4..6 at end k, each as axial, transverse,
    ''' moment, in the order INSP fills them. Until BSEK runs they are equivalent nodal loads; after
    ''' it they are the final end forces.
    ''' </summary>
    Public Structure structSekfil_value
        Public Nj As Single
        Public Mj As Single
        Public Vj As Single
        Public Nk As Single
        Public Mk As Single
        Public Vk As Single

        Public Sub New(ByRef SEK As Single())
            Nj = SEK(1)
            Mj = SEK(2)
            Vj = SEK(3)
            Nk = SEK(4)
            Mk = SEK(5)
            Vk = SEK(6)
        End Sub
        Public Sub GetValues(ByRef SEK As Single())
            SEK(1) = Nj
            SEK(2) = Mj
            SEK(3) = Vj
            SEK(4) = Nk
            SEK(5) = Mk
            SEK(6) = Vk
        End Sub

    End Structure
    ''' <summary>
    ''' End values per (element, load case). BIK saves them, ASSVH reads them as loads, and BSEK
    ''' overwrites them with results.
    ''' </summary>
    Private Shared Sekfil_list As New Dictionary(Of structSekfil_key, structSekfil_value)

    ''' <summary>
    ''' Element record saved by GENSTD: end nodes with KNJ &lt; KNK, end code RV (1..4, see ETBESL),
    ''' projections DX and DZ from j to k, and the section values from the material table.
    ''' </summary>
    Public Structure structStdat
        Public KNJ As Integer
        Public KNK As Integer
        Public RV As Integer
        Public DX As Single
        Public DZ As Single
        Public AREA As Single
        Public IY As Single
        Public EM As Single
        Public GM As Single

        Public Sub New(ByRef KNJ As Integer, ByRef KNK As Integer, ByRef RV As Integer,
                       ByRef DX As Single, ByRef DZ As Single, ByRef AREA As Single,
                       ByRef IY As Single, ByRef EM As Single, ByRef GM As Single)
            Me.KNJ = KNJ
            Me.KNK = KNK
            Me.RV = RV
            Me.DX = DX
            Me.DZ = DZ
            Me.AREA = AREA
            Me.IY = IY
            Me.EM = EM
            Me.GM = GM
        End Sub

        Public Sub GetValues(ByRef KNJ As Integer, ByRef KNK As Integer, ByRef RV As Integer,
                             ByRef DX As Single, ByRef DZ As Single, ByRef AREA As Single,
                             ByRef IY As Single, ByRef EM As Single, ByRef GM As Single)
            KNJ = Me.KNJ
            KNK = Me.KNK
            RV = Me.RV
            DX = Me.DX
            DZ = Me.DZ
            AREA = Me.AREA
            IY = Me.IY
            EM = Me.EM
            GM = Me.GM
        End Sub

    End Structure
    ''' <summary>
    ''' Element records keyed by element number.
    ''' </summary>
    Private Shared Stdat_list As New Dictionary(Of Integer, structStdat)

    ''' <summary>
    ''' Returns False with eStatusCode set when GENSTD rejects the input; otherwise runs the solve.
    ''' CalcRam raises an exception when LES reports a bad pivot, so that case reaches the caller as
    ''' an exception.
    ''' </summary>
    Public Function Frame_calc(ByRef eStatusCode As enumFrameStatusCode) As Boolean
        Dim NHLED As Integer
        Dim DIFF As Integer
        Dim IERR As Integer = 0


        eStatusCode = GENSTD(NoOfElement, NoOfSupport, NoOfNodes, DIFF)
        If eStatusCode <> enumFrameStatusCode.Ok Then
            Return False
        End If

        ' The node-load case collection is cleared and assigned to clsForceFile.NodeForceHled
        ' before GenForceHled and GenKnutLast run. NHLED, as passed on, is the load-case count
        ' used by the debug print and by CalcRam.
        clsNodeForceFile.NodeForceHled.Clear()
        clsForceFile.NodeForceHled = clsNodeForceFile.NodeForceHled
        ForceFile.GenForceHled(NHLED)
        NodeForceFile.GenKnutLast(NHLED)

        If bDebugPrint Then Ram_debug_1(NoOfNodes, NoOfElement, NoOfSupport, NHLED)

        ' Argument order matches CalcRam(NSTANG, NKNUT, NUPPL, NHLED, IERR): element count,
        ' highest node number, support count.
        CalcRam(NoOfElement, NoOfNodes, NoOfSupport, NHLED, IERR)
        If IERR <> 0 Then
            eStatusCode = enumFrameStatusCode.ErrorInSolution
            Return False
        End If

        Return True


    End Function

    ''' <summary>
    ''' Reads element rows through STDFIL and node rows through clsKnutFile. It saves one normalized
    ''' record per element with STDAT, and one record with UPPLAG for each node that has a support
    ''' code or a spring. It returns the first error found, leaving earlier records in place.
    ''' NSTANG, NUPPL and NKNUT come back as element count, support count and highest node number on
    ''' any element, and DIFF as the largest node-number difference.
    ''' </summary>
    Public Function GENSTD(ByRef NSTANG As Integer, ByRef NUPPL As Integer, ByRef NKNUT As Integer, ByRef DIFF As Integer) As enumFrameStatusCode
        Dim AREA, Iy, Em, Gm, KNJX, KNJZ, KNKX, KNKZ, DX, DZ As Single
        Dim TID, TEXT As String
        Dim RV, STJ, STK, KNJ, KNK As Integer
        Dim Fi(3) As Single
        Dim Styvhet As Single
        Dim i As Integer
        Dim IFIXA(3) As Integer
        Dim Fri As Boolean
        Dim NR As Integer
        Const eps = 0.0001

        TEXT = Nothing

        DIFF = 0
        NKNUT = 0
        NSTANG = 0
        'Stängrader
        Do
            ' Counts element rows by asking STDFIL for rows 1, 2, ... until it returns no text. A
            ' row read with cross-section number 0 aborts.
            NSTANG = NSTANG + 1
            STDFIL(NSTANG, TEXT, STJ, STK, RV, "LOAD")
            If RV = 0 Then
                'Fel i tvärsnittsnummer
                Return enumFrameStatusCode.ErrorMaterialProperties
            End If
        Loop Until TEXT = Nothing
        ' The last call read past the end, so it is not counted.
        NSTANG = NSTANG - 1

        'Kontroll av nod-punkter
        For i = 1 To NSTANG
            STDFIL(i, TEXT, STJ, STK, RV, "LOAD")
            ' Here RV is the cross-section group from the row, which CalcIyArea turns into Em, Gm,
            ' Iy and AREA. Further down, RV is reused for the end code.
            If Not synolor.clsMaterial.CalcIyArea(RV, Em, Gm, Iy, AREA) Then Return enumFrameStatusCode.ErrorMaterialProperties
            clsKnutFile.KNTFIL(STJ, KNJX, KNJZ, TID, "LOAD")
            clsKnutFile.KNTFIL(STK, KNKX, KNKZ, TID, "LOAD")

            'Kontroll av om noder sammanfaller, dvs L=0
            If Math.Sqrt((KNJX - KNKX) ^ 2 + (KNJZ - KNKZ) ^ 2) < eps Then
                ' Ends closer than eps = 0.0001 would give a zero member length, and the stiffness
                ' terms divide by that length.
                Return enumFrameStatusCode.ErrorNodePoints
            End If

            'Om K<J omorganisera stången
            If STJ > STK Then
                ' The lower node number always becomes j, and DX and DZ are built so they still
                ' run from j to k. Example: a row from node 5 to node 2 becomes KNJ = 2, KNK = 5,
                ' DX = x5 - x2. ASSVH's band layout depends on KNK > KNJ.
                KNJ = STK
                KNK = STJ
                DX = KNJX - KNKX
                DZ = KNJZ - KNKZ
            Else
                KNJ = STJ
                KNK = STK
                DX = KNKX - KNJX
                DZ = KNKZ - KNJZ
            End If

            ' DIFF sizes the band. NKNUT becomes the highest node number on any element, so the
            ' system has 3 * NKNUT DOFs even when some lower numbers are unused.
            DIFF = Math.Max(DIFF, Math.Abs(KNK - KNJ))
            NKNUT = Math.Max(NKNUT, KNJ)
            NKNUT = Math.Max(NKNUT, KNK)

            ' End text to RV: "++", "I" or "1" give RV 1, which ETBESL treats as full bending
            ' stiffness at both ends.
            If TEXT = "++" Or TEXT = "I" Or TEXT = "1" Then
                RV = 1
            ElseIf Mid(TEXT, 2, 2) = "+" Or TEXT = "2" Then
                ' Mid(TEXT, 2, 2) equals "+" only for a two-character code ending in "+". That
                ' code, or "2", gives RV 2, the moment connection at k. When the ends were
                ' swapped, the listed second node is now j, so RV 3 is used.
                If STJ > STK Then
                    RV = 3
                Else
                    RV = 2
                End If
            ElseIf Mid(TEXT, 1, 1) = "+" Or TEXT = "3" Then
                ' A first character "+" or the code "3" gives the moment connection at the first
                ' listed node: j (RV 3) unless the ends were swapped.
                If STJ > STK Then
                    RV = 2
                Else
                    RV = 3
                End If
            Else
                ' Any other code gives RV 4, which ETBESL builds with axial stiffness only.
                RV = 4
            End If

            ' RV now holds the end code, not the cross-section number.
            STDAT(i, KNJ, KNK, RV, DX, DZ, AREA, Iy, Em, Gm, "SAVE")
        Next i

        NUPPL = 0
        ' Clears the old supports, so support numbering restarts at 1.
        Call UPPLAG(0, IFIXA, Fi, 0, "INIT")
        'Upplags-rader....
        For KNUT_base_1 = 1 To NKNUT
            Call clsKnutFile.KNTFIL(KNUT_base_1, KNJX, KNJZ, TID, "LOAD")
            Call clsKnutFile.Fjadrar(KNUT_base_1, Fi, "LOAD")
            ' Styvhet keeps its default of zero, so any positive spring in x, z or rotation makes
            ' the node a support even without a support code.
            Fri = (Fi(1) > Styvhet Or Fi(2) > Styvhet Or Fi(3) > Styvhet)
            IFIXA(1) = 0
            IFIXA(2) = 0
            IFIXA(3) = 0
            ' IFIXA is reset for every node, so flags do not carry over from the previous node.
            If TID <> Nothing Or Fri Then
                NUPPL = NUPPL + 1
                ' Code letters: X fixes component 1, Z fixes component 2, and Y or R fixes
                ' component 3. "I" fixes all three, and "S" fixes x and z only. Example: "XY"
                ' fixes x and rotation and leaves z free.
                If InStr(TID, "X") <> 0 Or TID = "I" Or TID = "S" Then
                    IFIXA(1) = 1
                End If
                If InStr(TID, "Z") <> 0 Or TID = "I" Or TID = "S" Then
                    IFIXA(2) = 1
                End If
                If InStr(TID, "Y") <> 0 Or InStr(TID, "R") <> 0 Or TID = "I" Then
                    IFIXA(3) = 1
                End If
                ' UPPLAG assigns the next support number; NR is output only here.
                UPPLAG(KNUT_base_1, IFIXA, Fi, NR, "SAVE")
            End If
        Next KNUT_base_1

        Return enumFrameStatusCode.Ok

    End Function

    ''' <summary>
    ''' Fetches force row RowNo_base_1 from the shared ForceFile: load type, direction code, start
    ''' and end intensities PV and PH, and positions A and C.
    ''' </summary>
    Public Shared Sub LSTIND(ByRef STANG As Integer, ByRef RowNo_base_1 As Integer, ByRef LSTTYP As Integer,
       ByRef LSTRIK As String, ByRef PV As Single, ByRef PH As Single, ByRef A As Single, ByRef C As Single, ByRef COMND As String)
        Dim iMaxKrafter As Integer

        clsFrame.ForceFile.Load_base_1(RowNo_base_1, iMaxKrafter, LSTTYP, LSTRIK, PV, PH, A, C)
        ' For types 1 and 2, the concentrated cases in INSP, A is raised to at least 0.01, so the
        ' load never sits exactly at end j.
        If LSTTYP = 1 Or LSTTYP = 2 Then
            'Brytpunktlaster
            A = Math.Max(0.01, A)
        End If
    End Sub

    ''' <summary>
    ''' Builds the distinct load-case numbers that belong to load type ILAST, first from element
    ''' force rows and then from node loads, in first-seen order. STID runs parallel to lHled: for
    ''' each case it gives the element of the first force row met, or 0 for a case that has only
    ''' node loads.
    ''' </summary>
    Public Shared Sub GETHLD(ByRef KRAFT As Boolean, ByRef NUMMER As Integer, ByRef ILAST As Integer,
                        ByRef lHled As List(Of Integer), ByRef STID As List(Of Integer))
        Dim NHLED As Integer
        Dim INY As Boolean
        Dim k As Integer
        lHled.Clear()
        STID.Clear()

        For Each item In clsForceFile_bas.ForceHled
            If item.LoadType_base_1 = ILAST Then
                INY = True
                For k = 0 To lHled.Count - 1
                    If lHled(k) = item.Hled_base_1 Then
                        ' With KRAFT set, when row NUMMER is met, its element replaces the one
                        ' recorded for its already-listed case.
                        If KRAFT Then
                            If item.RowNo_base_1 = NUMMER Then
                                STID(k) = item.Stang_base_1
                            End If
                        End If
                        INY = False
                        Exit For
                    End If
                Next

                ' A new case number is appended together with this row's element.
                If INY Then

                    lHled.Add(item.Hled_base_1)
                    STID.Add(item.Stang_base_1)
                End If
            End If
        Next

        'Lägg till LKNUT 
        For Each item As NodeForceListGen In clsNodeForceFile.NodeForceHled
            ' A node-load case of this type is appended only if no force row has introduced it
            ' already.
            If item.LoadType_base_1 = ILAST Then
                NHLED = item.Hled
                'Sök Ifall HLED redan är insatt
                INY = True
                For k = 0 To lHled.Count - 1
                    If lHled(k) = NHLED Then
                        INY = False
                        Exit For
                    End If
                Next
                'Sök klart
                If INY Then
                    'Lägg till HLED
                    lHled.Add(NHLED)
                    STID.Add(0)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Treats combination ILKB as a single row: case ILKB with factor 1. NRAD is always 1, and only
    ''' index 1 of HLED and FAKT is written.
    ''' </summary>
    Public Shared Sub LKBFIL(ByRef ILKB As Integer, ByRef NRAD As Integer, ByRef HLED As Integer(), ByRef FAKT As Single(), ByRef COMND As String)

        NRAD = 1
        FAKT(NRAD) = 1
        HLED(NRAD) = ILKB

    End Sub
    ''' <summary>
    ''' Assembles the band matrix VLED and the load array HLED. VLED(row, c) holds the
    ''' upper-triangle entry between DOF row and DOF row + c - 1, so column 1 is the diagonal. Each
    ''' element adds its global stiffness and equivalent loads, then node loads and support springs
    ''' are added. Needs BIK's end values for every element and case, and MBREDD already set.
    ''' </summary>
    Public Sub ASSVH(ByRef NSTANG As Integer, ByRef NKNUT As Integer, ByRef NHLED As Integer,
                 ByRef VLED As Single(,), ByRef HLED As Single(,,))
        Dim SEKJ(6), SEKK(3), PV(6) As Single
        Dim ESG(6, 6), TM(3, 3) As Single
        Dim SUMM As Double
        Dim J, K, I, iNHLED, NRACK, MRACK As Integer
        Dim JLED, KLED, JJ, JNHLED, KNJ, KNK, JREF, JK, I1 As Integer
        Dim IREF(3) As Integer
        Dim REF As Integer

        ' Assemblering av stänger

        For KNJ = 1 To NSTANG
            ' KNJ is the element number here. ETBESL returns the local 6x6 stiffness, the rotation
            ' TM and the end nodes JJ and JK; ETBESG turns ESG into global axes in place.
            Call ETBESL(KNJ, JJ, JK, ESG, TM)
            Call ETBESG(ESG, TM)

            'Assemblera första och fjärde HALV rad av ESG i JLED rad 
            'Assemblera andra och femte HALV rad av ESG i KLED rad 
            'Assemblera tredje och sjätte HALV rad av ESG i KLED rad 

            For I = 1 To N2
                JLED = (JJ - 1) * N2 + I
                KLED = (JK - 1) * N2 + I

                ' Upper triangle of the j-j and k-k 3x3 blocks: for component I, the entries from
                ' the diagonal up to component 3 go into columns 1..N2 - I + 1.
                For J = 1 To N2 - I + 1
                    VLED(JLED, J) += ESG(I, (I + J - 1))
                    VLED(KLED, J) += ESG((I + N2), (I + J - 1 + N2))
                Next J

                NRACK = (JK - JJ) * N2 - I + 1
                ' The largest NRACK + 3 is (JK - JJ + 1) * 3. This therefore fires only when an
                ' element's node difference exceeds the one MBREDD was computed from.
                If (NRACK + 3 > MBREDD) Then
                    Throw New Exception("Bandbredden för stor")
                End If
                For J = 1 To N2
                    VLED(JLED, (NRACK + J)) += ESG(I, (J + N2))
                Next J
            Next I

            '  Assemblera laster 

            For JNHLED = 1 To NHLED
                'Hämta sektionsstorheter 
                Call SEKFIL(KNJ, JNHLED, SEKJ, "LOAD")
                ' Skips elements with no load in this case, meaning the sum of absolute end values
                ' is at most 1e-10.
                SUMM = 0
                For K = 1 To 6
                    SUMM += Math.Abs(SEKJ(K))
                Next K
                If Math.Abs(SUMM) > 0.0000000001 Then
                    ' Rotates each end's three local values to global with the transpose of TM:
                    ' PV(j) = sum over k of TM(k, j) * local(k).
                    For I = 1 To N1
                        JREF = (I - 1) * N2
                        For J = 1 To N2
                            SUMM = 0
                            For K = 1 To N2
                                SUMM += (TM(K, J) * SEKJ(JREF + K))
                            Next K
                            PV((JREF + J)) = SUMM
                        Next J
                    Next I
                    ' The j-end part goes to node JJ and the k-end part to node JK.
                    For I1 = 1 To N2
                        HLED(JJ, JNHLED, I1) += PV(I1)
                        HLED(JK, JNHLED, I1) += PV(I1 + N2)
                    Next I1
                End If
            Next JNHLED
        Next KNJ

        '  Psuedo-laster 

        For KNK = 1 To NKNUT
            ' Direct node loads, already in global directions, are added for every node and case;
            ' a node without an entry reads as zero.
            For I = 1 To NHLED
                Call KnutLast(KNK, I, PV, "LOAD")

                For J = 1 To N2
                    HLED(KNK, I, J) += PV(J)
                Next J
            Next I
        Next KNK

        '  Plattformslaster 

        For KNK = 1 To NKNUT
            ' Support springs: UPPLAG returns the three spring stiffnesses (zeros for a node
            ' without support), which are added to the diagonal in column 1.
            Call UPPLAG(KNK, IREF, SEKK, REF, "KOLL")
            For K = 1 To N2
                KLED = (KNK - 1) * N2 + K
                VLED(KLED, 1) += SEKK(K)
            Next K
        Next KNK

    End Sub


    ''' <summary>
    ''' Fills the end-value store with equivalent nodal loads. For each element and load case, every
    ''' force row pointing at that pair is read, converted to local components and added through
    ''' INSP, and the sum is saved with SEKFIL. Because the store is cleared first, each pair ends
    ''' up with exactly one fresh entry, all zeros when it has no load.
    ''' </summary>
    Public Sub BIK(ByRef NSTANG As Integer, ByRef NHLED As Integer)
        Dim AREA, Iy, Em, Gm, EX, DZ, LSTXZY, FAKT As Single
        Dim PV, PH, A, C, PXV, PXH, PZV, PZH As Single
        Dim PNOD(6), TM(3, 3) As Single
        Dim NRAD, I, KNJ, KNK, HLED, RV, NR_arr_vorm_upp_1, MATNR1 As Integer
        Dim RIKTN As String = Nothing


        Call Clear_Sekfil_list()

        For VARSTANG = 1 To NSTANG
            Call STDAT(VARSTANG, KNJ, KNK, RV, EX, DZ, AREA, Iy, Em, Gm, "LOAD")
            ' TRNMAT returns the member length into LSTXZY, a scalar here, and the rotation TM
            ' from the projections.
            Call caeMath.TRNMAT(EX, DZ, LSTXZY, TM)

            For HLED = 1 To NHLED
                For I = 1 To 6
                    PNOD(I) = 0.0
                Next I

                ' PEKLST is called with 1, 2, 3, ...; the 1 resets its cursor, and a returned row
                ' number of 0 ends the list.
                NR_arr_vorm_upp_1 = 0
                Do
                    NR_arr_vorm_upp_1 += 1

                    Call PEKLST(VARSTANG, HLED, NR_arr_vorm_upp_1, NRAD, FAKT, "LOAD")

                    If NRAD = 0 Then
                        Exit Do
                    End If

                    Call LSTIND(VARSTANG, NRAD, MATNR1, RIKTN, PV, PH, A, C, "LOAD")
                    ' TRNLST gives local components and may rewrite A and C. INSP then adds this
                    ' one load's equivalent end values to PNOD according to the end code RV.
                    Call TRNLST(LSTXZY, EX, DZ, TM, MATNR1, RIKTN, PV, PH, A, C, PXV, PXH, PZV, PZH)

                    Call INSP(RV, MATNR1, PXV, PXH, PZV, PZH, A, C, LSTXZY, PNOD)
                Loop

                ' Saved even when PNOD is all zeros, so later reads through SEKFIL always find the
                ' pair.
                Call SEKFIL(VARSTANG, HLED, PNOD, "SAVE")
            Next HLED
        Next VARSTANG
    End Sub

    ''' <summary>
    ''' Returns in RowNo_base_1 the next force row after the previous hit that belongs to element
    ''' STANG and case HLED, or 0 when none remains. FAKT is always 1.
    ''' </summary>
    Public Sub PEKLST(ByRef STANG As Integer, ByRef HLED As Integer, ByRef NR As Integer,
      ByRef RowNo_base_1 As Integer, ByRef FAKT As Single, ByRef COMND As String)

        RowNo_base_1 = 0
        FAKT = 1
        ' The cursor survives between calls, and NR = 1 restarts the scan at the first row.
        ' Callers must therefore start at NR = 1 and step through one element/case pair without
        ' interleaving other pairs.
        Static LN As Integer
        If NR = 1 Then LN = 0

        While LN < clsForceFile_bas.ForceHled.Count
            If clsForceFile_bas.ForceHled.Item(LN).Stang_base_1 = STANG And clsForceFile_bas.ForceHled.Item(LN).Hled_base_1 = HLED Then
                RowNo_base_1 = clsForceFile_bas.ForceHled.Item(LN).RowNo_base_1
                LN += 1
                Exit Sub
            End If
            LN += 1
        End While
    End Sub
    ''' <summary>
    ''' Recovers element end forces and support reactions from the displacements LES left in HLED.
    ''' For each element and case, the end displacements are rotated into local axes, multiplied by
    ''' the local stiffness and combined with the stored equivalent loads. The global form of those
    ''' forces is subtracted from the reaction at each supported end, and node loads on supported
    ''' nodes are added once.
    ''' </summary>
    Public Sub BSEK(ByRef NKNUT As Integer, ByRef NSTANG As Integer, ByRef NHLED As Integer,
                    ByRef HLED As Single(,,))
        Dim SUMM As Single
        Dim PSEK(6) As Single
        Dim LSTXZY(6) As Single
        Dim TM(3, 3) As Single
        Dim ESG(6, 6) As Single
        Dim KKL(6) As Single
        Dim PN(3) As Single
        Dim AREA(3) As Single
        Dim KNUT(2), IREF(3), REF(3), IUPP(2) As Integer
        Dim NRAD As Integer
        Dim J, K, I, JREF, ISTANG As Integer

        ' One flag per node. A support's node loads are added only while processing the first
        ' element met at that node, and the flag drops after that element's last load case.
        Dim KNJ(NKNUT) As Boolean
        For J = 1 To NKNUT
            KNJ(J) = True
        Next J

        ' Reactions accumulate across elements, so the store is cleared before the first one.
        Call UPPREA(0, 0, LSTXZY, "INIT")
        For ISTANG = 1 To NSTANG
            ' ETBESL's stiffness is the local one, matching the local displacements below. IUPP(1)
            ' and IUPP(2) become the support numbers of the two ends, 0 for none.
            Call ETBESL(ISTANG, KNUT(1), KNUT(2), ESG, TM)
            Call UPPLAG(KNUT(1), IREF, AREA, IUPP(1), "KOLL")
            Call UPPLAG(KNUT(2), REF, AREA, IUPP(2), "KOLL")

            For NRAD = 1 To NHLED
                For J = 1 To 2
                    ' PSEK(1..3) and PSEK(4..6) are the end displacements in local axes: TM times
                    ' the global vector.
                    JREF = (J - 1) * 3
                    For K = 1 To 3
                        SUMM = 0
                        For I = 1 To 3
                            SUMM += (TM(K, I) * HLED(KNUT(J), NRAD, I))
                        Next I
                        PSEK(JREF + K) = SUMM
                    Next K
                Next J

                Call SEKFIL(ISTANG, NRAD, KKL, "LOAD")

                For J = 1 To 2
                    JREF = (J - 1) * 3
                    For K = 1 To 3
                        SUMM = 0
                        For I = 1 To 6
                            SUMM += (ESG(K + JREF, I) * PSEK(I))
                        Next I
                        ' End forces = local stiffness times local displacements minus the
                        ' equivalent nodal loads BIK stored.
                        KKL(K + JREF) = -KKL(K + JREF) + SUMM
                    Next K
                Next J

                'Summering av upplagskrafter 
                For J = 1 To 2
                    If IUPP(J) > 0 Then
                        JREF = (J - 1) * 3
                        Call UPPREA(IUPP(J), NRAD, LSTXZY, "LOAD")
                        For K = 1 To 3
                            SUMM = 0
                            For I = 1 To 3
                                ' Rotates the end's forces back to global with TM transposed and
                                ' subtracts them from the reaction.
                                SUMM += (TM(I, K) * KKL(I + JREF))
                            Next I
                            LSTXZY(K) -= SUMM
                        Next K
                        If KNJ(KNUT(J)) Then

                            Call KnutLast(KNUT(J), NRAD, PN, "LOAD")
                            For I = 1 To 3
                                If J = 1 Then
                                    LSTXZY(I) += PN(I)

                                ElseIf J = 2 Then
                                    LSTXZY(I) += PN(I)

                                End If
                            Next I
                            If NRAD = NHLED Then
                                KNJ(KNUT(J)) = False
                            End If
                        End If
                        Call UPPREA(IUPP(J), NRAD, LSTXZY, "SAVE")
                    End If
                Next J

                ' The j-end values change sign before saving, and the save replaces the equivalent
                ' loads from BIK.
                For I = 1 To 3
                    KKL(I) = -KKL(I)
                Next I
                Call SEKFIL(ISTANG, NRAD, KKL, "SAVE")
            Next NRAD
        Next ISTANG
    End Sub

    ''' <summary>
    ''' Combines the x and z displacements of node KNUT for combination ILKB_base_1 and rotates them
    ''' with TM. The n-th factor of the combination is applied directly to load case n; rotations
    ''' are summed but not returned.
    ''' </summary>
    Public Sub DEFKNT(ByRef ILKB_base_1 As Integer, ByRef TM(,) As Single, ByRef KNUT As Integer, ByRef DELX As Single, ByRef DELZ As Single)

        Dim i, hledlast As Integer
        Dim FJADRAR(3), XZY(3), GLKRD As Single

        hledlast = 0
        For i = 1 To 3
            FJADRAR(i) = 0
        Next i

        ' A zero factor is skipped, but hledlast still counts, so positions stay aligned with case
        ' numbers.
        For Each faktor As Single In clsLoadCombFile.LoadFaktors(ILKB_base_1)


            hledlast += 1
            If clsLoadComb.NonZero(faktor) Then
                Call DEFFIL(KNUT, hledlast, XZY, "LOAD")
                For i = 1 To 3
                    FJADRAR(i) += (XZY(i) * faktor)
                Next i
            End If
        Next

        ' DELX = TM(1,1) * x + TM(1,2) * z and DELZ = TM(2,1) * x + TM(2,2) * z.
        For i = 1 To 2
            GLKRD = 0
            For k = 1 To 2
                GLKRD += (TM(i, k) * FJADRAR(k))
            Next k
            If i = 1 Then
                DELX = GLKRD
            Else
                DELZ = GLKRD
            End If
        Next i

    End Sub

    ''' <summary>
    ''' Prepares the solve order: INDEX lists, position by position, the DOFs that stay in the
    ''' system. DOFs restrained at a support are flagged negative and their loads zeroed. Then every
    ''' flagged DOF, and any DOF whose diagonal is below 1e-10, is removed; the band rows before it
    ''' are shifted so that columns still count offsets in INDEX positions. NRAD comes back as the
    ''' number of remaining equations.
    ''' </summary>
    Public Sub EGF(ByRef NBB As Integer, ByRef NUPPL As Integer, ByRef NHLED As Integer,
                   ByRef NRAD As Integer, ByRef INDEX As Integer(), ByRef VLED As Single(,), ByRef HLED As Single(,,))
        Dim I, IUPP, KNUT, JTYP, NB, JK, JSTART As Integer
        Dim REF(3), J As Integer
        Dim R(3) As Single

        ' Every DOF starts in its own position.
        For I = 1 To NRAD
            INDEX(I) = I
        Next I

        For IUPP = 1 To NUPPL
            Call UPPLAG(KNUT, REF, R, IUPP, "LOAD")
            NB = (KNUT - 1) * NFRI
            For I = 1 To NFRI
                If REF(I) <> 0 Then
                    ' A negative entry marks a restrained DOF; its load is zeroed in every case.
                    INDEX(NB + I) = -Math.Abs(INDEX(NB + I))
                    For J = 1 To NHLED
                        HLED(KNUT, J, I) = 0
                    Next J
                End If
            Next I
        Next IUPP

        I = 1
        Do
            If (I > NRAD) Then Exit Do

            JK = INDEX(I)

            If JK < 0 Or Math.Abs(VLED(Math.Abs(JK), 1)) < 0.0000000001 Then
                For J = Math.Max(I - NBB + 1, 1) To I - 1
                    KNUT = INDEX(J)
                    JSTART = I - J + 1
                    For JK = JSTART To NBB - 1
                        VLED(KNUT, JK) = VLED(KNUT, JK + 1)
                    Next JK
                    VLED(KNUT, NBB) = 0
                Next J
                ' The position list closes up over the removed entry.
                NRAD -= 1
                For J = I To NRAD
                    INDEX(J) = INDEX(J + 1)
                Next J
            Else
                I += 1
            End If
        Loop
    End Sub

    ''' <summary>
    ''' Rotates a local element matrix to global in place: builds block-diagonal TMS with TM on both
    ''' 3x3 blocks and forms TMS-transposed * ESG * TMS.
    ''' </summary>
    Public Sub ETBESG(ByRef ESG As Single(,), ByRef TM As Single(,))
        Dim I, J, K As Integer
        Dim TEMP, TEMP1(6, 6) As Single
        Dim TMS(6, 6) As Single

        For I = 1 To 3
            For J = 1 To 3
                TMS(I, J) = TM(I, J)
                TMS((I + 3), (J + 3)) = TM(I, J)
            Next J
        Next I

        For I = 1 To 6
            For J = 1 To 6
                TEMP = 0
                For K = 1 To 6
                    TEMP += (ESG(I, K) * TMS(K, J))
                Next K
                TEMP1(I, J) = TEMP
            Next J
        Next I

        For I = 1 To 6
            For J = 1 To 6
                TEMP = 0
                For K = 1 To 6
                    TEMP += (TMS(K, I) * TEMP1(K, J))
                Next K
                ESG(I, J) = TEMP
            Next J
        Next I
    End Sub

    ''' <summary>
    ''' Builds the 6x6 local stiffness of element ISTANG (axial, transverse, rotation at j, then the
    ''' same at k) according to its end code RV, and returns its end nodes and TM. Only the upper
    ''' triangle is filled, then mirrored.
    ''' </summary>
    Public Sub ETBESL(ByRef ISTANG As Integer, ByRef KNJ As Integer, ByRef KNK As Integer,
                      ByRef ESL As Single(,), ByRef TM As Single(,))
        Dim AREA, IY, Em, Gm, EM1, GM1, CG, SG, EL, BYGR As Single
        Dim I, J, RV As Integer

        ' CG and SG carry DX and DZ only as inputs to TRNMAT, which gives the length EL and TM. CG
        ' is then reused for the 12EI/L³ or 3EI/L³ term.
        Call STDAT(ISTANG, KNJ, KNK, RV, CG, SG, AREA, IY, Em, Gm, "LOAD")
        Call caeMath.TRNMAT(CG, SG, EL, TM)

        For I = 1 To 6
            For J = 1 To 6
                ESL(I, J) = 0
            Next J
        Next I

        ' RV 1 uses the terms for moment restraint at both ends. Example: Em * IY = 1000 and L = 2
        ' give 12EI/L³ = 1500, 6EI/L² = 1500, 4EI/L = 2000 and 2EI/L = 1000.
        If RV = 1 Then
            GM1 = ((2 * Em) * IY / EL)
            EM1 = ((4 * Em) * IY / EL)
            BYGR = ((6 * Em) * IY / (EL ^ 2))
            CG = ((12 * Em) * IY / (EL ^ 3))
        Else
            ' Every other code gets the one-end terms 3EI/L³, 3EI/L² and 3EI/L; RV 4 then uses
            ' none of them.
            EM1 = ((3 * Em) * IY / EL)
            BYGR = ((3 * Em) * IY / (EL ^ 2))
            CG = ((3 * Em) * IY / (EL ^ 3))
        End If
        ' AREA becomes the axial stiffness EA/L.
        AREA = ((Em * AREA) / EL)

        ESL(1, 1) = AREA
        ESL(4, 4) = AREA
        ESL(1, 4) = -AREA
        ESL(4, 1) = -AREA

        ' RV 2 adds bending with rotational stiffness at end k (entry 6,6) and none at j; RV 3 has
        ' it at end j (3,3) and none at k. RV 4 keeps only the axial entries.
        If RV = 2 Or RV = 3 Then
            ESL(2, 2) = CG
            ESL(5, 5) = CG
            ESL(2, 5) = -CG

            If RV = 2 Then
                ESL(6, 6) = EM1
                ESL(5, 6) = BYGR
                ESL(2, 6) = -BYGR
            Else
                ESL(3, 3) = EM1
                ESL(2, 3) = -BYGR
                ESL(3, 5) = BYGR
            End If
        ElseIf RV = 1 Then
            ' RV 1: the full beam terms at both ends, including the 2EI/L coupling between the two
            ' rotations.
            ESL(2, 2) = CG
            ESL(5, 5) = CG
            ESL(3, 3) = EM1
            ESL(6, 6) = EM1
            ESL(2, 3) = -BYGR
            ESL(2, 6) = -BYGR
            ESL(3, 5) = BYGR
            ESL(5, 6) = BYGR
            ESL(3, 6) = GM1
            ESL(2, 5) = -CG
        End If

        ' Mirrors the upper triangle so ESL is symmetric.
        For I = 1 To 6
            For J = 1 To (I - 1)
                ESL(I, J) = ESL(J, I)
            Next J
        Next I
    End Sub

    ''' <summary>
    ''' Adds to SEK the equivalent end values of one load on a member of length L, in local
    ''' components: SEK(1..3) axial, transverse and moment at j, SEK(4..6) at k. MFORSK and SNPLING
    ''' are the simply-supported end terms, in the ratio of the span's end rotations. The end
    ''' moments come from these terms by end code, and the transverse end values follow from moment
    ''' balance.
    ''' </summary>
    Public Sub INSP(ByRef RV As Integer, ByRef LSTTYP As Integer, ByRef PXV As Single, ByRef PXH As Single,
                    ByRef PZV As Single, ByRef PZH As Single, ByRef A As Single, ByRef C As Single,
                    ByRef L As Single, ByRef SEK As Single())
        Dim PXN, PZN, PMJ, PMK, PXQ, PZQ As Single
        Dim ML, MRUTA, MFORSK, SNPLING As Single
        PXN = 0
        PZN = 0
        PMJ = 0
        PXQ = 0
        PZQ = 0
        PMK = 0

        ' L squared, the divisor in the type 1 and type 2 terms.
        MRUTA = (L * L)

        'Punktlast
        If LSTTYP = 1 Then
            ML = L - A
            MFORSK = PZV * A * ML * (ML + L) / MRUTA
            SNPLING = PZV * A * ML * (A + L) / MRUTA

            ' RV 1: Mj = (2 * MFORSK - SNPLING) / 3 and Mk = (2 * SNPLING - MFORSK) / 3. Example:
            ' PZV = 10, L = 4, A = 1 give MFORSK = 13.125 and SNPLING = 9.375, so Mj = 5.625 and
            ' Mk = 1.875. RV 2 keeps only Mk = SNPLING / 2, RV 3 only Mj = MFORSK / 2, and RV 4
            ' neither.
            If RV = 1 Then
                'Fast inspänning
                PMJ = (2 * MFORSK - SNPLING) / 3
                PMK = (2 * SNPLING - MFORSK) / 3
            ElseIf RV = 2 Then
                'Ledad i k - fast inspänning i j
                PMK = SNPLING / 2
            ElseIf RV = 3 Then
                PMJ = MFORSK / 2
            ElseIf RV = 4 Then
                'Sammansatt stång, ej laddad ledi j och k
                PMJ = 0
                PMK = 0
            End If
            ' Moment balance about j gives the k share, (PZV * A + Mk - Mj) / L, and j takes the
            ' rest; Mj then changes sign. In the example, PZQ = 1.5625 and PZN = 8.4375. The axial
            ' part is split by position, with A / L going to k.
            PZQ = ((PZV * A) + (PMK - PMJ)) / L
            PZN = PZV - PZQ
            PMJ = -PMJ
            PXQ = PXV * A / L
            PXN = PXV - PXQ

            'Utl3ngdslast
        ElseIf LSTTYP = 2 Then
            ' Type 2 treats PXV as a concentrated couple at A: the end terms follow the couple
            ' formulas, and the transverse pair is -(PXV + Mk - Mj) / L at j and its negative at
            ' k. There is no axial part.
            ML = L - A
            MFORSK = PXV * (((3 * ML * ML) / MRUTA) - 1)
            SNPLING = -PXV * ((3 * A * A) / MRUTA - 1)

            If RV = 1 Then
                'Fast inspänning
                PMJ = (2 * MFORSK - SNPLING) / 3
                PMK = ((2 * SNPLING) - MFORSK) / 3

            ElseIf RV = 2 Then
                'Ledad i k - fast inspänning i j
                PMK = SNPLING / 2
            ElseIf RV = 3 Then
                PMJ = MFORSK / 2
            ElseIf RV = 4 Then
                'Ledad i j och k
                PMJ = 0
                PMK = 0
            End If
            PZN = -(PXV + PMK - PMJ) / L
            PZQ = -PZN
            PMJ = -PMJ

        ElseIf LSTTYP = 3 Or LSTTYP = 4 Then
            ' Types 3 and 4: a load over length C starting at A, varying linearly from PZV to PZH.
            ' INSPW1 gives the terms of the uniform part; when the ends differ, INSPW2 gives those
            ' of the triangular excess PZH - PZV, returned into ML and MRUTA and added on.
            INSPW1(PZV, A, C, L, MFORSK, SNPLING)
            ' ger element inspänning extra rektangellast(gör bara om det är temp_deltaZ_delta)
            If Math.Abs(PZH - PZV) > 0.00001 Then
                INSPW2((PZH - PZV), A, C, L, ML, MRUTA)
                MFORSK += ML
                SNPLING += MRUTA
            End If
            If RV = 1 Then
                'Fast inspänning
                PMJ = (2 * MFORSK - SNPLING) / 3
                PMK = (2 * SNPLING - MFORSK) / 3
            ElseIf RV = 2 Then
                'Ledad i k - fast inspänning i j
                PMK = SNPLING / 2
            ElseIf RV = 3 Then
                PMJ = MFORSK / 2
            ElseIf RV = 4 Then
                'Sammansatt stång, ej laddad
                PMJ = 0
                PMK = 0
            End If
            ' Moment balance: the uniform resultant PZV * C acts at A + C/2, the triangular one
            ' (PZH - PZV) * C/2 at A + 2C/3, plus Mk - Mj. End j takes the total (PZV + PZH)/2 * C
            ' less the k share, and the axial load is split the same way without moments.
            PZQ = ((PZV * C * (A + C / 2) + ((PZH - PZV) * C / 2 * (A + C * 2 / 3)) + (PMK - PMJ)) / L)
            PZN = ((PZV + PZH) / 2 * C - PZQ)
            PMJ = -PMJ
            PXQ = ((PXV * C * (A + C / 2) + ((PXH - PXV) * C / 2 * (A + C * 2 / 3))) / L)
            PXN = ((PXV + PXH) / 2 * C - PXQ)

        End If

        ' Accumulates, so one PNOD array collects every load on the element in this case.
        SEK(1) += PXN
        SEK(2) += PZN
        SEK(3) += PMJ
        SEK(4) += PXQ
        SEK(5) += PZQ
        SEK(6) += PMK
    End Sub

    ''' <summary>
    ''' End terms for a uniform load Q over length C centred at A1 = A + C/2. Example: a full span
    ''' with A = 0, C = L = 6 and Q = 2 gives WJ = WK = 18; INSP's RV 1 rule then yields end moments
    ''' of 6, i.e. QL²/12.
    ''' </summary>
    Public Sub INSPW1(ByRef Q As Single, ByRef A As Single, ByRef C As Single, ByRef L As Single,
                      ByRef WJ As Single, ByRef WK As Single)
        Dim A1 As Single

        A1 = A + (C / 2)


        WJ = Q * C * (L - A1) * (1 - ((L - A1) / L) ^ 2 - (C / 2 / L) ^ 2)
        WK = Q * C * (A1) * (1 - ((A1) / L) ^ 2 - (C / 2 / L) ^ 2)
    End Sub

    ''' <summary>
    ''' End terms for the triangular part over length C starting at A, with B = L - A - C the
    ''' unloaded length beyond it; both are polynomials in A, B and C scaled by Q * C / (60L²).
    ''' </summary>
    Public Sub INSPW2(ByRef Q As Single, ByRef A As Single, ByRef C As Single, ByRef L As Single, ByRef WJ As Single, ByRef WK As Single)
        Dim B As Single
        B = L - A - C

        WJ = (Q * C / 60 / L ^ 2 *
          (20 * B ^ 2 * (3 * A + 2 * C) +
           10 * A ^ 2 * (3 * B + C) +
           C ^ 2 * (35 * B + 20 * A + 7 * C) +
           80 * A * B * C))


        WK = (Q * C / 60 / L ^ 2 *
          (10 * B ^ 2 * (3 * A + 2 * C) +
           20 * A ^ 2 * (3 * B + C) +
           C ^ 2 * (40 * B + 25 * A + 8 * C) +
           100 * A * B * C))

    End Sub


    ''' <summary>
    ''' SAVE adds the three components to any existing entry for this node and case; every other
    ''' command reads them.
    ''' </summary>
    Public Shared Sub KnutLast(ByRef KNUT As Integer, ByRef HLED As Integer, ByRef LSTXZY As Single(), ByRef COMND As String)
        'Knutlast i global riktning

        Dim key As New structKnutLast_key(KNUT, HLED)

        If COMND = "SAVE" Then
            If KnutLast_list.ContainsKey(key) Then
                KnutLast_list.Item(key).SetValues(LSTXZY)
            Else
                Call KnutLast_list.Add(key, New clsKnutLastValue(LSTXZY))
            End If
        Else
            If KnutLast_list.ContainsKey(key) Then
                KnutLast_list.Item(key).GetValues(LSTXZY)
            Else
                ' For a missing key, the caller's components read as zero.
                Array.Clear(LSTXZY, 0, LSTXZY.Length)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needed between runs, because SAVE accumulates.
    ''' </summary>
    Public Shared Sub Clear_KnutLast_list()
        KnutLast_list.Clear()
    End Sub

    ''' <summary>
    ''' Sums node displacements for combination ILKB_base_1. The n-th factor belongs to load type n,
    ''' and every load case GETHLD lists for that type is added with that factor. The outputs are
    ''' zeroed first.
    ''' </summary>
    Public Sub GetKnutDef(ByRef IKNUT As Integer, ByRef ILKB_base_1 As Integer, ByRef Defx As Single, ByRef Defz As Single, ByRef Defy As Single)

        Dim IHLED As Integer
        Dim IKNUT_hlednr As New List(Of Integer)
        Dim TS As New List(Of Integer)
        Dim Def(3) As Single
        Dim hlednr As Integer = 0

        Defx = 0
        Defz = 0
        Defy = 0
        For Each faktor As Single In clsLoadCombFile.LoadFaktors(ILKB_base_1)

            hlednr += 1
            If clsLoadComb.NonZero(faktor) Then
                ' With KRAFT False only the list of case numbers is wanted; TS is filled but not
                ' read here.
                Call GETHLD(False, 0, hlednr, IKNUT_hlednr, TS)
                For IHLED = 0 To IKNUT_hlednr.Count - 1
                    DEFFIL(IKNUT, IKNUT_hlednr(IHLED), Def, "LOAD")
                    Defx = Defx + Def(1) * faktor
                    Defz = Defz + Def(2) * faktor
                    Defy = Defy + Def(3) * faktor
                Next IHLED
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sums the x and z displacements (indices 1 and 2) at both end nodes of element STANG for a
    ''' combination. For types flagged by clsLoadType_Base.FRI_base_1, most cases pass through
    ''' NEDKNT's sign filter. Cases from force rows on this element itself are added unfiltered when
    ''' bInludeFriLast is set and left out otherwise. Node-load cases not already counted through a
    ''' force row are added last.
    ''' </summary>
    Public Shared Sub GetStangKnutDef(ByRef STANG As Integer, ByRef ILKB_base_1 As Integer, ByRef bInludeFriLast As Boolean, ByRef Defj() As Single, ByRef Defk() As Single)
        Dim HLED_Last, n As Integer
        Dim tecken As Integer
        Dim KNUT(2) As Integer
        Dim KNJ As Integer = 0
        Dim bKraft As Boolean
        Dim bStang As Boolean
        Dim DUM As Single

        Dim IKNUT_hlednr As New List(Of Integer)
        ' Only the end nodes are needed; the other outputs go to throwaway variables.
        Call STDAT(STANG, KNUT(1), KNUT(2), n, DUM, DUM, DUM, DUM, DUM, DUM, "LOAD")

        HLED_Last = 0

        Defj(1) = 0
        Defj(2) = 0
        Defk(1) = 0
        Defk(2) = 0


        For Each faktor As Single In clsLoadCombFile.LoadFaktors(ILKB_base_1)

            KNJ += 1
            If clsLoadComb.NonZero(faktor) Then
                ' KNJ is the position in the combination, used as the load-type number;
                ' IKNUT_hlednr receives that type's node-load cases.
                bKraft = clsLoadType_Base.FRI_base_1(KNJ)
                Call NodeForceFile.HledLista(KNJ, IKNUT_hlednr)
                For Each item In clsForceFile_bas.ForceHled
                    If item.LoadType_base_1 = KNJ Then
                        If bKraft Then
                            ' A force row on this element: added unfiltered (tecken 0) only when
                            ' bInludeFriLast is set.
                            If item.Stang_base_1 = STANG Then
                                tecken = 0
                                bStang = bKraft And bInludeFriLast
                            Else
                                ' A force row on another element: tecken 1 keeps only cases whose
                                ' factored z displacement is positive, and -1 only negative ones.
                                If bInludeFriLast Then
                                    tecken = 1
                                    bStang = True
                                Else
                                    tecken = -1
                                    bStang = True
                                End If
                            End If
                        Else
                            tecken = 0
                            bStang = True
                        End If
                        ' HLED_Last skips a case equal to the one just added, so consecutive rows
                        ' of the same case count once. It is not reset between load types.
                        If bStang And HLED_Last <> item.Hled_base_1 Then
                            Call NEDKNT(tecken, KNUT(1), item.Hled_base_1, faktor, Defj)
                            Call NEDKNT(tecken, KNUT(2), item.Hled_base_1, faktor, Defk)
                            HLED_Last = item.Hled_base_1

                            ' A case added here is zeroed in the node-load list, so the next loop
                            ' does not add it again.
                            For k = 0 To IKNUT_hlednr.Count - 1
                                If IKNUT_hlednr(k) = item.Hled_base_1 Then
                                    IKNUT_hlednr(k) = 0
                                End If
                            Next
                        End If
                    End If
                Next item

                ' The remaining node-load cases use the same sign rule as force rows on other
                ' elements.
                For hIKNUT_hlednr = 0 To IKNUT_hlednr.Count - 1
                    If IKNUT_hlednr(hIKNUT_hlednr) <> 0 Then
                        If Not bKraft Then
                            tecken = 0
                        ElseIf bInludeFriLast Then
                            tecken = 1
                        Else
                            tecken = -1
                        End If
                        Call NEDKNT(tecken, KNUT(1), IKNUT_hlednr(hIKNUT_hlednr), faktor, Defj)
                        Call NEDKNT(tecken, KNUT(2), IKNUT_hlednr(hIKNUT_hlednr), faktor, Defk)
                    End If
                Next hIKNUT_hlednr
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds factor times the x and z displacement of KNUT in case HLED to Def. TECKEN 0 adds
    ''' unconditionally; otherwise only when z * factor has the sign of TECKEN. Example: z = -0.002,
    ''' factor 1.5 and TECKEN 1 give -0.003, so nothing is added.
    ''' </summary>
    Public Shared Sub NEDKNT(ByRef TECKEN As Integer, ByRef KNUT As Integer, ByRef HLED As Integer,
           ByRef LoadFaktor As Single, ByRef Def() As Single)
        Dim lDef(3) As Single

        Call DEFFIL(KNUT, HLED, lDef, "LOAD")
        If TECKEN = 0 Then
            Def(1) += lDef(1) * LoadFaktor
            Def(2) += lDef(2) * LoadFaktor
        ElseIf lDef(2) * LoadFaktor * TECKEN > 0 Then
            Def(1) += lDef(1) * LoadFaktor
            Def(2) += lDef(2) * LoadFaktor
        End If

    End Sub


    ''' <summary>
    ''' Solves VLED x = HLED for all cases in place. It runs a banded Cholesky factorization (VLED
    ''' becomes the upper factor U, with U-transposed * U equal to the original), forward
    ''' substitution with U-transposed, then back substitution with U. Rows are visited in INDEX
    ''' order, so removed DOFs are skipped. IERR is written only on failure, with the DOF number of
    ''' the failing pivot.
    ''' </summary>
    Public Sub LES(ByRef NBB As Integer, ByRef NHLED As Integer, ByRef NRAD As Integer,
                   ByRef INDEX As Integer(), ByRef VLED As Single(,), ByRef HLED As Single(,,), ByRef IERR As Integer)
        ' One running sum per load case.
        Dim SUMMA(NHLED) As Single
        Dim K, JJ, J, JK As Integer
        Dim KNUT, KNJ, JA, JREF, KNK As Integer
        Dim EPS As Single
        Dim SUMM As Double

        'Test ifall VLED = 0
        If VLED(INDEX(1), 1) < 0.000000000000000000000000000001 Then
            ' A first diagonal below 1e-30, including zero or negative values, fails at once.
            ' Otherwise EPS = 1e-9 times that diagonal is the pivot threshold for all rows.
            IERR = INDEX(1)
            Exit Sub
        End If

        'Sätter vipptalet
        EPS = (0.000000001 * VLED(INDEX(1), 1))

        'Triangularisering av matris
        For K = 1 To NRAD
            ' Row K of the factor: each entry subtracts, over earlier positions within the band,
            ' U(K - JK, K) * U(K - JK, K + J - 1). These sit in columns JK + 1 and J + JK of row
            ' INDEX(K - JK).
            JJ = INDEX(K)

            For J = 1 To Math.Min((NRAD - K + 1), NBB)
                SUMM = VLED(JJ, J)

                For JK = 1 To Math.Min((NBB - J), (K - 1))
                    SUMM -= VLED(INDEX((K - JK)), (JK + 1)) * VLED(INDEX((K - JK)), (J + JK))
                Next JK

                ' Diagonal: the square root of the reduced value, failing when that value is below
                ' EPS. Off-diagonal entries are divided by the new diagonal.
                If J = 1 Then
                    If SUMM < EPS Then
                        IERR = INDEX(K)
                        Exit Sub
                    Else
                        VLED(JJ, J) = Math.Sqrt(SUMM)
                    End If
                Else
                    VLED(JJ, J) = SUMM / VLED(JJ, 1)
                End If
            Next J
        Next K

        'Framåtsubstitution k=1,2
        For K = 1 To NRAD
            JJ = INDEX(K)
            ' Decodes the DOF number into node and component. Example: DOF 5 gives node 2,
            ' component 2.
            KNUT = ((JJ - 1) \ NFRI) + 1
            JREF = ((JJ - 1) Mod NFRI) + 1

            For J = 1 To NHLED
                SUMMA(J) = HLED(KNUT, J, JREF)
            Next J

            ' Forward step: subtracts earlier positions within the band, using the factor entries
            ' in their rows at column K - J + 1.
            For J = Math.Max(1, K - NBB + 1) To (K - 1)
                JA = INDEX(J)
                KNJ = ((JA - 1) \ NFRI) + 1
                JK = ((JA - 1) Mod NFRI) + 1

                For KNK = 1 To NHLED
                    SUMMA(KNK) -= VLED(JA, K - J + 1) * HLED(KNJ, KNK, JK)
                Next KNK
            Next J

            For KNK = 1 To NHLED
                HLED(KNUT, KNK, JREF) = SUMMA(KNK) / VLED(JJ, 1)
            Next KNK
        Next K

        'Återsubstitution k=nrad,1 , -1
        For K = NRAD To 1 Step -1
            ' Back step from the last position using row K of the factor. Afterwards HLED holds
            ' the displacement of every kept DOF.
            JJ = INDEX(K)
            KNUT = ((JJ - 1) \ NFRI) + 1
            JREF = ((JJ - 1) Mod NFRI) + 1

            For J = 1 To NHLED
                SUMMA(J) = HLED(KNUT, J, JREF)
            Next J

            For J = K + 1 To Math.Min((K + NBB - 1), NRAD)
                JA = INDEX(J)
                KNJ = ((JA - 1) \ NFRI) + 1
                JK = ((JA - 1) Mod NFRI) + 1

                For KNK = 1 To NHLED
                    SUMMA(KNK) -= (VLED(JJ, J - K + 1) * HLED(KNJ, KNK, JK))
                Next KNK
            Next J

            For KNK = 1 To NHLED
                HLED(KNUT, KNK, JREF) = SUMMA(KNK) / VLED(JJ, 1)
            Next KNK
        Next K
    End Sub

    ''' <summary>
    ''' Runs one solve for NHLED load cases. It sizes the band and arrays, computes equivalent
    ''' loads, assembles, removes restrained DOFs, factors and solves, then recovers end forces and
    ''' reactions. A failure in LES is raised as an exception carrying the DOF number.
    ''' </summary>
    Public Sub CalcRam(ByRef NSTANG As Integer, ByRef NKNUT As Integer, ByRef NUPPL As Integer,
       ByRef NHLED As Integer, ByRef IERR As Integer)
        ' Three DOFs per node, up to the highest node number.
        Dim NFRKN As Integer = (NKNUT * NFRI)

        ' MaxKnutDiff reads the element records GENSTD saved, so GENSTD must run first.
        MBREDD = (((MaxKnutDiff()) + 1) * NFRI)

        Dim INDEX As Integer() = New Integer(NFRKN) {}
        Dim VLED(NFRKN, MBREDD) As Single


        ' HLED is the Shared field, so DEFFIL reads this array's displacements after the run.
        ReDim HLED(NKNUT, NHLED, 3)
        Array.Clear(VLED, 0, VLED.Length)
        Array.Clear(HLED, 0, HLED.Length)

        'Bestämmer stångimpedanser i lokala koordinasystem för samtliga
        'stänger.

        Call BIK(NSTANG, NHLED)
        If bDebugPrint Then Ram_debug_sekfil(NSTANG, NHLED)

        'Assemblera, laddningsdatma läggs in på VLED och HLED
        Call ASSVH(NSTANG, NKNUT, NHLED, VLED, HLED)

        'Löser ekvationssystemet
        Call EGF(MBREDD, NUPPL, NHLED, NFRKN, INDEX, VLED, HLED)
        'Error-kod nollställs
        IERR = 0
        ' EGF has reduced NFRKN to the equations left; with none left there is nothing to factor.
        If NFRKN > 0 Then Call LES(MBREDD, NHLED, NFRKN, INDEX, VLED, HLED, IERR)

        If IERR <> 0 Then
            Throw New Exception("Ram , error # " & CStr(IERR))
        End If

        '  Beräknar stavens ändkrafter
        Call BSEK(NKNUT, NSTANG, NHLED, HLED)

        If bDebugPrint Then Ram_debug_2(NSTANG, NUPPL, NHLED)
    End Sub

    ''' <summary>
    ''' Reads or writes the three components of the Shared HLED array for one node and case; after
    ''' CalcRam these are displacements. Any command other than SAVE reads.
    ''' </summary>
    Public Shared Sub DEFFIL(ByRef KNUT As Integer, ByRef iHLED As Integer, ByRef FG As Single(), ByRef COMND As String)
        Dim lHled As Integer = iHLED
        If COMND = "SAVE" Then
            For J = 1 To 3
                HLED(KNUT, lHled, J) = FG(J)
            Next J
        Else
            For J = 1 To 3
                FG(J) = HLED(KNUT, lHled, J)
            Next J
        End If

    End Sub
    '       ****************
    '       Ram_debug
    '       ****************
    Public Sub Ram_debug_1(ByRef NSTANG As Integer, ByRef NKNUT As Integer, ByRef NUPPL As Integer, ByRef NHLED As Integer)
        Dim Knj, Knk, RV, KNUT, IREF(3), IHLED As Integer
        Dim Fjadrar(3), PNOD(6) As Single
        Dim EX, DZ, AREA, Iy, Em, Gm As Single

        ' Prints elements, supports, force rows, node-load rows and the node-load store.
        ' Frame_calc calls it before the solve when bDebugPrint is set.
        Debug.Print("Ram_debug_1: Stänger")
        Debug.Print("i, KNJ, KNK, RV, DX, DZ, AREA, IY, EM, GM")
        For VARSTANG = 1 To NSTANG
            Call STDAT(VARSTANG, Knj, Knk, RV, EX, DZ, AREA, Iy, Em, Gm, "LOAD")
            Debug.Print(VARSTANG.ToString("###") & vbTab & Knj.ToString("###") & vbTab & Knk.ToString("###") & vbTab & RV.ToString("###") & vbTab &
                        EX.ToString("###.000") & vbTab & DZ.ToString("###.000") & vbTab & AREA.ToString & vbTab &
                        Iy.ToString & vbTab & Em.ToString & vbTab & Gm.ToString)
        Next VARSTANG

        Debug.Print("Ram_debug_1: Upplag")
        For IUPP = 1 To NUPPL
            Call UPPLAG(KNUT, IREF, Fjadrar, IUPP, "LOAD")
            Debug.Print(KNUT.ToString("###") & vbTab & IREF(1).ToString("##0") & vbTab & IREF(2).ToString("##0") & vbTab & IREF(3).ToString("##0"))
        Next IUPP


        Debug.Print("Ram_debug_1: Laster")
        For Each item As synolor.clsForce In clsForceFile_bas.List
            Debug.Print(item.Text & vbTab & item.Vanster.txt & vbTab & item.LoadType.Text)
        Next

        Debug.Print("Ram_debug_1: KnutLaster")
        For Each item As synolor.clsNodeForce In clsNodeForceFile.List
            Debug.Print(item.Knut.num & vbTab & item.Vanster.txt & vbTab & item.LoadType.Text)
        Next

        Debug.Print("Ram_debug_1: KnutLaster buffert")
        For KNK = 1 To NKNUT
            For IHLED = 1 To NHLED
                Call KnutLast(KNK, IHLED, PNOD, "LOAD")
                Debug.Print(KNK & vbTab & IHLED & vbTab & PNOD(1).ToString("0.0") & vbTab & PNOD(2).ToString("0.0") & vbTab & PNOD(3).ToString("0.0"))
            Next
        Next
    End Sub
    Public Sub Ram_debug_1b(ByRef NSTANG As Integer, ByRef NHLED As Integer)
        Dim RV As Integer
        Dim NR_arr_vorm_upp_1 As Integer
        Dim MATNR1 As Integer
        Dim LSTXZY As Single
        Dim LSTRIK As String = Nothing
        Dim PZV As Single
        Dim PZH As Single
        Dim A As Single
        Dim C As Single

        For VARSTANG = 1 To NSTANG
            For IHLED = 1 To NHLED
                NR_arr_vorm_upp_1 = 0
                Do
                    NR_arr_vorm_upp_1 += 1

                    ' RV receives a row number here and LSTXZY the factor; the loop stops on row
                    ' 0, as in BIK.
                    Call PEKLST(VARSTANG, IHLED, NR_arr_vorm_upp_1, RV, LSTXZY, "LOAD")
                    If RV = 0 Then
                        Exit Do
                    End If
                    Debug.Print(NR_arr_vorm_upp_1.ToString & vbTab & RV.ToString & vbTab & VARSTANG.ToString & vbTab & IHLED.ToString)

                    Call LSTIND(VARSTANG, RV, MATNR1, LSTRIK, PZV, PZH, A, C, "LOAD")
                    Debug.Print(MATNR1.ToString & vbTab & LSTRIK.ToString & vbTab &
                        PZV.ToString & vbTab & PZH.ToString & vbTab & A.ToString & vbTab & C.ToString)
                Loop
            Next
        Next

    End Sub
    ''' <summary>
    ''' Prints end forces, reactions and displacements after the solve. Its loop bounds come from
    ''' the Shared counts, not from NSTANG and NUPPL.
    ''' </summary>
    Public Sub Ram_debug_2(ByRef NSTANG As Integer, ByRef NUPPL As Integer, ByRef NHLED As Integer)
        Dim PNOD(6), FJ(3) As Single
        Dim STNR, IHLED, IUPP, KNUT As Integer

        Debug.Print("Ram_debug_2: Stångändkrafter")
        For STNR = 1 To NoOfElement
            For IHLED = 1 To NHLED
                Call SEKFIL(STNR, IHLED, PNOD, "LOAD")
                Debug.Print(STNR.ToString("###") & vbTab & IHLED.ToString("###") & vbTab &
                            PNOD(1).ToString("#,###.#") & vbTab & PNOD(2).ToString("#,###.#") & vbTab & PNOD(3).ToString("#,###.#") & vbTab &
                            PNOD(4).ToString("#,###.#") & vbTab & PNOD(5).ToString("#,###.#") & vbTab & PNOD(6).ToString("#,###.#"))
            Next IHLED
        Next STNR

        Debug.Print("Ram_debug_2: Upplagsreaktioner")
        For IUPP = 1 To NoOfSupport
            For IHLED = 1 To NHLED
                Call UPPREA(IUPP, IHLED, FJ, "LOAD")
                Debug.Print(IUPP.ToString("###") & vbTab & IHLED.ToString("###") & vbTab & FJ(1).ToString("#,###.#") & vbTab & FJ(2).ToString("#,###.#") & vbTab & FJ(3).ToString("#,###.#"))
            Next IHLED
        Next

        Debug.Print("Ram_debug_2: Deformationer")
        For KNUT = 1 To NoOfNodes
            For IHLED = 1 To NHLED
                Call DEFFIL(KNUT, IHLED, FJ, "LOAD")
                Debug.Print(KNUT.ToString("###") & vbTab & IHLED.ToString("###") & vbTab & FJ(1).ToString("#.####0") & vbTab & FJ(2).ToString("#.#####0") & vbTab & FJ(3).ToString("#.#####0"))
            Next IHLED
        Next
    End Sub
    ''' <summary>
    ''' Prints displacements for nodes 1 to NSTANG + 1.
    ''' </summary>
    Public Sub Ram_debug_3(ByRef NSTANG As Integer, ByRef NHLED As Integer)
        Dim PNOD(6), FJ(3) As Single
        Dim KNUT, IHLED As Integer

        Debug.Print("Ram_debug_3: Deformationer")
        For KNUT = 1 To NSTANG + 1
            For IHLED = 1 To NHLED
                Call DEFFIL(KNUT, IHLED, FJ, "LOAD")
                Debug.Print(KNUT.ToString("###") & vbTab & IHLED.ToString("###") & vbTab & FJ(1).ToString("#.####0") & vbTab & FJ(2).ToString("#.#####0") & vbTab & FJ(3).ToString("#.#####0"))
            Next IHLED
        Next
    End Sub

    ''' <summary>
    ''' Called right after BIK, so it prints the equivalent nodal loads rather than final end
    ''' forces.
    ''' </summary>
    Public Sub Ram_debug_sekfil(ByRef NSTANG As Integer, ByRef NHLED As Integer)

        Dim PNOD(6), FJ(3) As Single
        Dim STNR, IHLED As Integer

        Debug.Print("Ram_debug_2: Stångändkrafter")
        For STNR = 1 To NSTANG
            For IHLED = 1 To NHLED
                Call SEKFIL(STNR, IHLED, PNOD, "LOAD")
                Debug.Print(STNR.ToString("###") & vbTab & IHLED.ToString("###") & vbTab &
                            PNOD(1).ToString("#,###.#") & vbTab & PNOD(2).ToString("#,###.#") & vbTab & PNOD(3).ToString("#,###.#") & vbTab &
                            PNOD(4).ToString("#,###.#") & vbTab & PNOD(5).ToString("#,###.#") & vbTab & PNOD(6).ToString("#,###.#"))
            Next IHLED
        Next STNR
    End Sub

    ''' <summary>
    ''' Writes the selected result tables: node displacements, support reactions and element forces,
    ''' in that order.
    ''' </summary>
    Public Sub RAMRES(ByRef NoSTANG As Integer, ByRef NoKNUT As Integer, ByRef NoUPPL As Integer, ByRef NoLKB As Integer,
                      ByRef UTKNT As Boolean, ByRef UTUPP As Boolean, ByRef UTSTG As Boolean, ByRef UTNBJ As Boolean)

        Dim RADRET As Integer

        If UTKNT Then Call RESDEF(NoKNUT, NoLKB)
        If UTUPP Then Call RESUPL(NoUPPL, NoLKB, RADRET)
        If UTSTG Then Call RESSTA20(NoSTANG, NoLKB, RADRET)

    End Sub

    ''' <summary>
    ''' Writes one table per element: a header with end nodes and length in mm, then rows for each
    ''' active combination. There is one row per combination, or four (minMEdv, minMEdh, maxMEdf,
    ''' minMEdf) when clsLoadCombFile.OMLKBFRI is true. Columns: normal, shear and moment at j; span
    ''' moment and its position; moment, shear and normal at k; deflection in mm.
    ''' </summary>
    Public Sub RESSTA20(ByRef NSTANG As Integer, ByRef lNoLkb As Integer, ByRef RADRET As Integer)
        Dim NKOL As Integer = 4
        Dim NKRAFT As Integer = 6
        Dim IPOS As Integer
        Dim KOLNR() As Integer = {0, 3, 4, 2, 1}
        Dim KOL, NUTSKR, RV, KNJ, KNK As Integer
        Dim PSTANG(NKRAFT, NKOL) As Single
        Dim MEdf, XMF, DEF, DUM, DX, DZ As Single
        Dim bMFALT, bFri As Boolean
        Dim ITEXT As Integer
        Dim RUB() As String = {"Redovisning för stång nummer ",
                               "Lkb Typ       NEdv    VEdv    MEdv    MEdf Xmf    MEdh    VEdh    NEdh  Def",
                               "nr             kN      kN     kNm     kNm   m     kNm     kN       kN    m"}
        Dim TYP() As String = {"      ", "minMEdv", "minMEdh", "maxMEdf", "minMEdf"}

        For ISTANG = 1 To NSTANG
            Call STDAT(ISTANG, KNJ, KNK, RV, DX, DZ, DUM, DUM, DUM, DUM, "LOAD")
            If Not basCyraDex.cyraDex.Doc.NewPage(10) Then basCyraDex.cyraDex.Doc.AddRows(2)
            ' Node numbers above 99 need three digits in the header.
            If Math.Max(KNJ, KNK) > 99 Then
                basCyraDex.cyraDex.Doc.AddWrite(New String() {"A", "T30", "I3", "A", "I3", "A", "I3", "A", "F5.0", "A"},
                                              New Object() {RUB(0), ISTANG, " Knut ", KNJ, ":", KNK, " L=", Math.Round(Math.Sqrt(DX ^ 2 + DZ ^ 2) * 1000), " ___________________"})
            Else
                basCyraDex.cyraDex.Doc.AddWrite(New String() {"A", "T30", "I3", "A", "I2", "A", "I2", "A", "F5.0", "A"},
                                              New Object() {RUB(0), ISTANG, " Knut ", KNJ, ":", KNK, " L=", Math.Round(Math.Sqrt(DX ^ 2 + DZ ^ 2) * 1000), " ___________________"})
            End If
            basCyraDex.cyraDex.Doc.AddRows(1)
            basCyraDex.cyraDex.Doc.BeginTable(5)

            For ILKB = 1 To lNoLkb
                If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
                    basCyraDex.cyraDex.Doc.AddRows(1)
                    basCyraDex.cyraDex.Doc.AddText(RUB(1))
                    basCyraDex.cyraDex.Doc.AddText(RUB(2))
                End If
                If clsLoadCombFile.OMLKB(ILKB) Then
                    If ILKB > 1 Then basCyraDex.cyraDex.Doc.AddRows(1)
                    bFri = clsLoadCombFile.OMLKBFRI(ILKB)
                    If bFri Then
                        NUTSKR = NKOL
                    Else
                        NUTSKR = 1
                    End If
                    ' MOMEXT fills PSTANG(force 1..6, column 1..4) for this element and
                    ' combination.
                    Call SectionForces.MOMEXT(True, ISTANG, ILKB, PSTANG, NKOL, NKRAFT)
                    For I = 1 To NUTSKR
                        KOL = KOLNR(I)
                        If NUTSKR = 1 Then
                            ITEXT = 0
                        Else
                            ITEXT = I
                        End If
                        ' The span moment is looked for only on the maxMEdf and minMEdf rows, or
                        ' on the single row; True is passed for the maxMEdf row.
                        If I = 3 Or I = 4 Or NUTSKR = 1 Then
                            Call SectionForces.MFALT(ISTANG, IPOS, I = 3, ILKB, 0, PSTANG(2, KOL), PSTANG(3, KOL), bMFALT, MEdf, XMF)
                            If bMFALT Then
                                Call SectionForces.CalcMaxStangDef(ISTANG, ILKB, DEF, DUM, DUM)
                                ' CalcMaxStangDef's deflection is printed in mm, and the end
                                ' forces at k are printed in reverse order: moment, shear, normal.
                                basCyraDex.cyraDex.Doc.AddWrite(New String() {"I2", "1X", "A", "F8.2", "F8.2", "F8.2", "F8.2", "F4.1", "F8.2", "F8.2", "F8.2", "F5.1"},
                                                              New Object() {ILKB, TYP(ITEXT), PSTANG(1, KOL), PSTANG(2, KOL), PSTANG(3, KOL), MEdf, XMF, PSTANG(6, KOL), PSTANG(5, KOL), PSTANG(4, KOL), DEF * 1000.0})
                            ElseIf NUTSKR = 1 Then
                                basCyraDex.cyraDex.Doc.AddWrite(New String() {"I2", "7X", "F8.2", "F8.2", "F8.2", "12X", "F8.2", "F8.2", "F8.2", "F5.1"},
                                                              New Object() {ILKB, PSTANG(1, KOL), PSTANG(2, KOL), PSTANG(3, KOL), PSTANG(6, KOL), PSTANG(5, KOL), PSTANG(4, KOL)})
                            End If
                        Else
                            basCyraDex.cyraDex.Doc.AddWrite(New String() {"I2", "1X", "A", "F8.2", "F8.2", "F8.2", "12X", "F8.2", "F8.2", "F8.2", "F5.1"},
                                                          New Object() {ILKB, TYP(ITEXT), PSTANG(1, KOL), PSTANG(2, KOL), PSTANG(3, KOL), PSTANG(6, KOL), PSTANG(5, KOL), PSTANG(4, KOL)})
                        End If
                    Next I
                End If
            Next ILKB
        Next ISTANG
    End Sub

    ''' <summary>
    ''' Echoes the input: node table, material report, element table with end symbols, then load
    ''' types, force and node-load reports and the combinations. bRub chooses between the main
    ''' heading and two blank rows.
    ''' </summary>
    Public Sub RAMOUT(ByRef lNoKnut As Integer, ByRef lNoLkb As Integer, Optional bRub As Boolean = True)
        Dim KNUT, ISTANG, STJ, STK, TVNR As Integer
        Dim X, Z As Single
        Dim Fjadrar(3) As Single
        Dim UPPL As String = Nothing
        Dim TEXT As String = Nothing
        Dim SYMBOL As String = Nothing
        Dim RUB As String = "Ram program..................................................."

        If bRub Then
            basCyraDex.cyraDex.Doc.AddRub(RUB)
        Else
            basCyraDex.cyraDex.Doc.AddRows(2)
        End If

        Dim KNTRUB() As String = {"Knutkoordinater...............................................@",
                                  "Knut     x        z     Upplag  FjaderX  FjaderZ  FjaderY",
                                  " nr      m        m      XZY     kN/mm     kN/mm   kNm/promille"}
        Dim STGRUB() As String
        Dim lTypes As List(Of Integer)

        basCyraDex.cyraDex.Doc.BeginTable(5)
        For KNUT = 1 To lNoKnut
            Call clsKnutFile.KNTFIL(KNUT, X, Z, UPPL, "LOAD")
            If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
                basCyraDex.cyraDex.Doc.AddRows(1)
                basCyraDex.cyraDex.Doc.AddText(KNTRUB(0))
                basCyraDex.cyraDex.Doc.AddRows(1)
                basCyraDex.cyraDex.Doc.AddText(KNTRUB(1))
                basCyraDex.cyraDex.Doc.AddText(KNTRUB(2))
            End If
            Call clsKnutFile.Fjadrar(KNUT, Fjadrar, "LOAD")
            ' Spring columns appear only when the node has a spring above 1e-6, and the values are
            ' printed times 0.001.
            If Fjadrar(1) > 0.000001 Or Fjadrar(2) > 0.000001 Or Fjadrar(3) > 0.000001 Then
                basCyraDex.cyraDex.Doc.AddWrite(New String() {"I3", "F9.2", "F9.2", "4X", "A", "T28", "F10.1", "F10.1", "F10.1"},
                                              New Object() {KNUT, X, Z, UPPL, Fjadrar(1) * 0.001, Fjadrar(2) * 0.001, Fjadrar(3) * 0.001})
            Else
                basCyraDex.cyraDex.Doc.AddWrite(New String() {"I3", "F9.2", "F9.2", "4X", "A"},
                                              New Object() {KNUT, X, Z, UPPL})
            End If
        Next KNUT
        basCyraDex.cyraDex.Doc.EndTable()

        clsMaterial.MaterialReport(False)

        STGRUB = New String() {"Stångdata.....................................................@",
                               "             Knut....   Tvärs",
                               "Stång......    j    k   grupp",
                               "nr    insp    nr   nr     nr",
                               "---- ------  --   --      -"}
        ISTANG = 1
        basCyraDex.cyraDex.Doc.BeginTable(5)
        ' Reads element rows until STDFIL returns no text, as GENSTD does.
        Do
            Call STDFIL(ISTANG, TEXT, STJ, STK, TVNR, "LOAD")
            If TEXT <> Nothing Then
                If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
                    basCyraDex.cyraDex.Doc.AddRows(1)
                    basCyraDex.cyraDex.Doc.AddText(STGRUB(0))
                    basCyraDex.cyraDex.Doc.AddRows(1)
                    basCyraDex.cyraDex.Doc.AddText(STGRUB(1))
                    basCyraDex.cyraDex.Doc.AddText(STGRUB(2))
                    basCyraDex.cyraDex.Doc.AddText(STGRUB(3))
                End If
                ' The symbol repeats the end code. "+----+" stands for "++", "I" or "1". "+----o"
                ' is used when the first character is "+" or the code is "2". "o----+" is used
                ' when the second character is "+" or the code is "3".
                If TEXT = "++" Or TEXT = "I" Or TEXT = "1" Then
                    SYMBOL = "+----+"
                ElseIf Mid(TEXT, 1, 1) = "+" Or TEXT = "2" Then
                    SYMBOL = "+----o"
                ElseIf Mid(TEXT, 2, 1) = "+" Or TEXT = "3" Then
                    SYMBOL = "o----+"
                Else
                    SYMBOL = "o----o"
                End If
                basCyraDex.cyraDex.Doc.AddWrite(New String() {"I4", "1X", "A", "I5", "I5", "I7"},
                                              New Object() {ISTANG, SYMBOL, STJ, STK, TVNR})
                ISTANG = ISTANG + 1
            End If
        Loop While TEXT <> Nothing
        basCyraDex.cyraDex.Doc.EndTable()

        ' Load types used by force rows and by node loads are gathered, sorted and reported.
        lTypes = New List(Of Integer)
        ForceFile.LoadTypes(lTypes)
        NodeForceFile.LoadTypes(lTypes)
        lTypes.Sort()
        clsLoadType_Base.Report(lTypes)
        basCyraDex.cyraDex.Doc.AddRows(2)
        ForceFile.Report()
        If NodeForceFile.count() > 0 Then
            basCyraDex.cyraDex.Doc.AddRows(2)
            NodeForceFile.Report()
        End If
        clsLoadCombFile.ReportDesc()
        basCyraDex.cyraDex.Construction.Load.Comblist.Report()
    End Sub

    ''' <summary>
    ''' Node displacement table: one row per node and active combination, from GetKnutDef, with x
    ''' and z in mm and rotation times 1000.
    ''' </summary>
    Public Sub RESDEF(ByRef NKNUT As Integer, ByRef lNoLkb As Integer)
        Dim Defx, Defz, Defy As Single
        Dim RUB() As String = {"Knutförskjutningar............................................@",
                               "Knut  Lkb       dx        dz       rot ",
                               " nr    nr       mm        mm       ‰"}

        basCyraDex.cyraDex.Doc.BeginTable(5)
        For KNUT = 1 To NKNUT
            For ILKB = 1 To lNoLkb
                If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
                    basCyraDex.cyraDex.Doc.AddRows(2)
                    basCyraDex.cyraDex.Doc.AddText(RUB(0))
                    basCyraDex.cyraDex.Doc.AddRows(1)
                    basCyraDex.cyraDex.Doc.AddText(RUB(1))
                    basCyraDex.cyraDex.Doc.AddText(RUB(2))
                End If
                If clsLoadCombFile.OMLKB(ILKB) Then
                    GetKnutDef(KNUT, ILKB, Defx, Defz, Defy)
                    basCyraDex.cyraDex.Doc.AddWrite(New String() {"I3", "I6", "F10.2", "F10.2", "F10.3"},
                                                  New Object() {KNUT, ILKB, Defx * 1000.0, Defz * 1000.0, Defy * 1000.0})
                End If
            Next ILKB
        Next KNUT
        basCyraDex.cyraDex.Doc.EndTable()
    End Sub

    ''' <summary>
    ''' Reaction table: for each support and active combination, MOMEXT fills PUPPL(component,
    ''' column), with column 1 the maximum and column 2 the minimum. Row 2 is printed as Rz, row 1
    ''' as Rx and row 3 as My.
    ''' </summary>
    Public Sub RESUPL(ByRef NoUPPL As Integer, ByRef NoLkb As Integer, ByRef RADRET As Integer)
        Dim PUPPL(6, 4) As Single
        Dim RUB() As String = {"Upplagsreaktioner...........................................@",
                               "            Max.................... Min.....................",
                               "Upplag  Lkb   Rz,max    Rx     My     Rz,min    Rx      My  ",
                               "  nr    nr       kN     kN     kNm       kN     kN      kNm "}

        basCyraDex.cyraDex.Doc.AddRows(2)
        basCyraDex.cyraDex.Doc.BeginTable(5)
        basCyraDex.cyraDex.Doc.AddText(RUB(0))
        For IUPP = 1 To NoUPPL
            For ILKB = 1 To NoLkb
                If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
                    basCyraDex.cyraDex.Doc.AddRows(1)
                    basCyraDex.cyraDex.Doc.AddText(RUB(1))
                    basCyraDex.cyraDex.Doc.AddText(RUB(2))
                    basCyraDex.cyraDex.Doc.AddText(RUB(3))
                End If
                If clsLoadCombFile.OMLKB(ILKB) Then
                    Call SectionForces.MOMEXT(False, IUPP, ILKB, PUPPL, 4, 6)
                    basCyraDex.cyraDex.Doc.AddWrite(New String() {"I4", "I6", "1X", "F8.1", "F8.1", "F8.1", "1X", "F8.1", "F8.1", "F8.1"},
                                                  New Object() {IUPP, ILKB, PUPPL(2, 1), PUPPL(1, 1), PUPPL(3, 1), PUPPL(2, 2), PUPPL(1, 2), PUPPL(3, 2)})
                End If
            Next ILKB
        Next IUPP
        basCyraDex.cyraDex.Doc.EndTable()
    End Sub

    ''' <summary>
    ''' Stores or reads the six end values of one element and case. SAVE replaces any existing
    ''' entry; LOAD uses Dictionary.Item, so it throws KeyNotFoundException for a pair never saved.
    ''' </summary>
    Public Shared Sub SEKFIL(ByRef STNR As Integer, ByRef HLED As Integer, ByRef SEK As Single(), ByRef COMND As String)
        Dim key As New structSekfil_key(STNR, HLED)

        If COMND = "SAVE" Then
            Dim value As New structSekfil_value(SEK)
            If Sekfil_list.ContainsKey(key) Then
                Sekfil_list.Item(key) = value
            Else
                Sekfil_list.Add(key, value)
            End If
        Else
            Sekfil_list.Item(key).GetValues(SEK)
        End If
    End Sub

    Public Sub Clear_Sekfil_list()
        Sekfil_list.Clear()
    End Sub

    ''' <summary>
    ''' Stores or reads one element record; LOAD throws KeyNotFoundException for an element number
    ''' never saved.
    ''' </summary>
    Public Shared Sub STDAT(ByRef STNR As Integer, ByRef KNJ As Integer, ByRef KNK As Integer, ByRef RV As Integer,
                            ByRef DX As Single, ByRef DZ As Single, ByRef AREA As Single, ByRef IY As Single,
                            ByRef EM As Single, ByRef GM As Single, ByRef COMND As String)
        If COMND = "SAVE" Then
            Dim value As New structStdat(KNJ, KNK, RV, DX, DZ, AREA, IY, EM, GM)
            If Stdat_list.ContainsKey(STNR) Then
                Stdat_list.Item(STNR) = value
            Else
                Stdat_list.Add(STNR, value)
            End If
        Else
            Stdat_list.Item(STNR).GetValues(KNJ, KNK, RV, DX, DZ, AREA, IY, EM, GM)
        End If
    End Sub

    Public Sub Clear_Stdat_list()
        Stdat_list.Clear()
    End Sub

    ''' <summary>
    ''' The largest |KNK - KNJ| over all saved element records, or 0 when there are none; CalcRam
    ''' turns it into the band width.
    ''' </summary>
    Public Function MaxKnutDiff() As Integer
        Dim DIFF As Integer = 0
        For Each item In Stdat_list
            DIFF = Math.Max(Math.Abs(item.Value.KNK - item.Value.KNJ), DIFF)
        Next
        Return DIFF
    End Function

    ''' <summary>
    ''' Turns one force row into local components for INSP: PXV and PXH are axial, PZV and PZH
    ''' transverse, at the start and end of the load. L is the member length, and A and C are ByRef
    ''' and may be rewritten.
    ''' </summary>
    Public Shared Sub TRNLST(ByRef L As Single, ByRef DX As Single, ByRef DZ As Single, ByRef TM As Single(,),
                             ByRef LSTTYP As Integer, ByRef LSTRIK As String, ByRef PV As Single, ByRef PH As Single,
                             ByRef A As Single, ByRef C As Single, ByRef PXV As Single, ByRef PXH As Single,
                             ByRef PZV As Single, ByRef PZH As Single)
        PXV = 0
        PXH = 0
        PZV = 0
        PZH = 0
        ' Type 3 is uniform: the end intensity copies the start, and A and C are later reset to
        ' cover the whole member.
        If LSTTYP = 3 Then PH = PV

        ' Type 2 passes PV through as PXV unchanged, whatever the direction code.
        If LSTTYP = 2 Then
            PXV = PV
        ElseIf LSTRIK = "X" Then
            ' X loads: positions given along the z projection are stretched by L/|DZ| to member
            ' length. Types 3 and 4 have their intensities scaled by |DZ|/L; a type 1 value is
            ' kept. Example: L = 5 and DZ = 3 turn A = 1.5 into 2.5 and PV = 10 into 6.
            If DZ <> 0 Then
                C = C * Math.Abs(L / DZ)
                A = A * Math.Abs(L / DZ)
            End If
            If LSTTYP = 3 Or LSTTYP = 4 Then
                PXV = PV * Math.Abs(DZ / L)
                PXH = PH * Math.Abs(DZ / L)
            ElseIf LSTTYP = 1 Then
                PXV = PV
            End If
        ElseIf LSTRIK = "Z" Then
            ' Z loads: the same scaling, using the x projection DX.
            If DX <> 0 Then
                C = C * Math.Abs(L / DX)
                A = A * Math.Abs(L / DX)
            End If
            If LSTTYP = 3 Or LSTTYP = 4 Then
                PZV = PV * Math.Abs(DX / L)
                PZH = PH * Math.Abs(DX / L)
            ElseIf LSTTYP = 1 Then
                PZV = PV
            End If
        ElseIf LSTRIK = "E" Then
            ' E: the values go into the transverse slots unscaled and are then rotated along with
            ' the X and Z cases below.
            PZV = PV
            PZH = PH
        ElseIf LSTRIK = "V" Then
            Dim ISIGN As Integer
            ' V: transverse, with sign +1 when DX > 0 and -1 when DX < 0. A near-vertical member
            ' (|DX| < 0.001) gets -1 when DZ > 0 and +1 otherwise.
            If Math.Abs(DX) < 0.001 Then
                If DZ > 0 Then
                    ISIGN = -1
                Else
                    ISIGN = 1
                End If
            ElseIf DX > 0 Then
                ISIGN = 1
            Else
                ISIGN = -1
            End If
            PZV = PV * ISIGN
            PZH = PH * ISIGN
        ElseIf LSTRIK = "L" Then
            ' L and P values go straight into the transverse and axial slots respectively, with no
            ' rotation.
            PZV = PV
            PZH = PH
        ElseIf LSTRIK = "P" Then
            PXV = PV
            PXH = PH
        End If

        ' Done after the rescaling, so a type 3 load always spans the whole member.
        If LSTTYP = 3 Then
            A = 0
            C = L
        End If

        ' Only X, Z and E values pass through caeMath.TRNKRD with TM, for both the start pair and
        ' the end pair.
        If LSTRIK = "X" Or LSTRIK = "Z" Or LSTRIK = "E" Then
            Call caeMath.TRNKRD(PXV, PZV, TM, "GL")
            Call caeMath.TRNKRD(PXH, PZH, TM, "GL")
        End If
    End Sub


    ''' <summary>
    ''' For each combination it uses the value RESUPL prints as Rz,max.
    ''' </summary>
    Public Shared Function MinRzUpplag(ByRef lNoLoadComb As Integer, ByRef lKnut As Integer) As Single
        Dim IREF(3) As Integer
        Dim PUPPL(3, 2) As Single
        Dim LSTXZY(3) As Single
        Dim IUPP As Integer

        ' A node without a support (IUPP 0) returns 0; otherwise the result is the smallest value
        ' over combinations 1..lNoLoadComb.
        Call UPPLAG(lKnut, IREF, LSTXZY, IUPP, "KOLL")

        MinRzUpplag = 0
        If IUPP <> 0 Then
            For IHLED = 1 To lNoLoadComb
                Call clsFrame.SectionForces.MOMEXT(False, IUPP, IHLED, PUPPL, 2, 3)
                MinRzUpplag = If(IHLED = 1, PUPPL(2, 1), Math.Min(MinRzUpplag, PUPPL(2, 1)))
            Next IHLED
        End If
        Return MinRzUpplag
    End Function

    ''' <summary>
    ''' Like MinRzUpplag, but keeps the largest Rz,max over the combinations; a node without a
    ''' support gives 0.
    ''' </summary>
    Public Shared Function MaxRzUpplag(ByRef lNoLoadComb As Integer, ByRef lKnut As Integer) As Single
        Dim IREF(3) As Integer
        Dim PUPPL(3, 2) As Single
        Dim LSTXZY(3) As Single
        Dim IUPP As Integer

        Call UPPLAG(lKnut, IREF, LSTXZY, IUPP, "KOLL")

        MaxRzUpplag = 0
        If IUPP <> 0 Then
            For IHLED = 1 To lNoLoadComb
                Call clsFrame.SectionForces.MOMEXT(False, IUPP, IHLED, PUPPL, 2, 3)
                MaxRzUpplag = If(IHLED = 1, PUPPL(2, 1), Math.Max(MaxRzUpplag, PUPPL(2, 1)))
            Next IHLED
        End If
        Return MaxRzUpplag
    End Function
    ''' <summary>
    ''' Takes a support number directly. Because it starts from 0, the result is never below 0.
    ''' </summary>
    Public Shared Function UpplagMaxRz(iUpplag As Integer, ByRef lNoLoadComb As Integer) As Single
        Dim PUPPL(3, 2) As Single
        UpplagMaxRz = 0
        For IHLED = 1 To lNoLoadComb
            Call clsFrame.SectionForces.MOMEXT(False, iUpplag, IHLED, PUPPL, 2, 3)
            UpplagMaxRz = Math.Max(UpplagMaxRz, PUPPL(2, 1))
        Next IHLED
    End Function
    ''' <summary>
    ''' Builds the text of the largest Rz,max over the combinations, appending that combination's Rx
    ''' when the node is fixed in x or has an x spring and |Rx| &gt; 0.01. Example: Rz 12.34 and Rx
    ''' 1.2 give "12.3, Rx=1.2". Only values above 0 replace the start value, and a node without a
    ''' support gives Nothing.
    ''' </summary>
    Public Shared Function MaxRzxUpplag(ByRef lNoLoadComb As Integer, ByRef lKnut As Integer) As String
        Dim IREF(3) As Integer
        Dim PUPPL(3, 2) As Single
        Dim LSTXZY(3) As Single
        Dim IUPP As Integer
        Dim Rz_max_knut1 As Single = 0
        Dim Rx_max_knut1 As Single = 0

        Call UPPLAG(lKnut, IREF, LSTXZY, IUPP, "KOLL")

        If IUPP <> 0 Then
            For IHLED = 1 To lNoLoadComb
                Call clsFrame.SectionForces.MOMEXT(False, IUPP, IHLED, PUPPL, 2, 3)
                If (Rz_max_knut1 < PUPPL(2, 1)) Then
                    Rz_max_knut1 = PUPPL(2, 1)
                    Rx_max_knut1 = PUPPL(1, 1)
                End If
            Next IHLED
            If (IREF(1) = 1 Or LSTXZY(1) <> 0) And Math.Abs(Rx_max_knut1) > 0.01 Then
                Return Rz_max_knut1.ToString("0.0") & ", Rx=" & Rx_max_knut1.ToString("0.0")
            Else
                Return Rz_max_knut1.ToString("0.0")
            End If
        End If
        Return Nothing
    End Function


    ''' <summary>
    ''' Key of the reaction store: support number and load case.
    ''' </summary>
    Public Structure sEc120UppreaKey
        Public Nr As Integer
        Public Hled As Integer
        Public Sub New(Nr As Integer, Hled As Integer)
            Me.Nr = Nr
            Me.Hled = Hled
        End Sub
    End Structure
    ''' <summary>
    ''' Holds R(1..3) in order; Rx, Ry and Rz are only the field names for those slots.
    ''' </summary>
    Public Structure sEc120UppreaValue
        Public Rx As Single
        Public Ry As Single
        Public Rz As Single

        Public Sub New(R() As Single)
            Me.Rx = R(1)
            Me.Ry = R(2)
            Me.Rz = R(3)
        End Sub

        ''' <summary>
        ''' Returns a new array whose upper bound is length, so it has length + 1 elements, with
        ''' slots 1..3 filled.
        ''' </summary>
        Public Function GetValues(ByVal length As Integer) As Single()
            Dim r(length) As Single
            r(1) = Me.Rx
            r(2) = Me.Ry
            r(3) = Me.Rz
            Return r
        End Function
    End Structure


#Region "Upplagsreaktioner"
    ' *****************************
    ' ***** Hantering av upplag
    ' *****************************
    Public Shared Sub UPPREA(ByRef NR As Integer, ByRef HLED As Integer, ByRef R As Single(), ByRef COMND As String)
        ' The reaction store is a Static local, kept across calls and reachable only through this
        ' method; INIT clears it.
        Static ec120UppreaList As New Dictionary(Of sEc120UppreaKey, sEc120UppreaValue)

        Try
            If COMND = "SAVE" Then
                Dim key As New sEc120UppreaKey(NR, HLED)
                If Not ec120UppreaList.ContainsKey(key) Then
                    ec120UppreaList.Add(New sEc120UppreaKey(NR, HLED), New sEc120UppreaValue(R))
                Else
                    ec120UppreaList(key) = New sEc120UppreaValue(R)
                End If
            ElseIf COMND = "LOAD" Then
                Dim value As sEc120UppreaValue
                If ec120UppreaList.TryGetValue(New sEc120UppreaKey(NR, HLED), value) Then
                    ' R is ByRef, so LOAD rebinds the caller's variable to the new,
                    ' one-element-longer array rather than filling the old one. A missing entry
                    ' clears R instead.
                    R = value.GetValues(R.Length)
                Else
                    Array.Clear(R, 0, R.Length)
                End If
            ElseIf COMND = "INIT" Then
                ec120UppreaList.Clear()
            End If
        Catch ex As Exception
            ' Every exception is caught. A message box appears only when clsfrm.bWindowsform is
            ' set; otherwise the exception is dropped.
            If clsfrm.bWindowsform Then MsgBox("UPPREA " & ex.Message, MsgBoxStyle.Critical)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Support record: restraint flags for x, z and rotation (1 = fixed), the spring stiffnesses,
    ''' and the support number assigned on SAVE.
    ''' </summary>
    Private Structure structSupportList
        Dim IFIXA1 As Integer
        Dim IFIXA2 As Integer
        Dim IFIXA3 As Integer

        Dim FjStyvhet1 As Single
        Dim FjStyvhet2 As Single
        Dim FjStyvhet3 As Single

        Public nr As Integer

        Public Sub Getdata(ByRef IFIXA() As Integer, ByRef FjStyvhet As Single())
            IFIXA(1) = IFIXA1
            IFIXA(2) = IFIXA2
            IFIXA(3) = IFIXA3
            FjStyvhet(1) = FjStyvhet1
            FjStyvhet(2) = FjStyvhet2
            FjStyvhet(3) = FjStyvhet3
        End Sub

    End Structure

    ''' <summary>
    ''' Support records keyed by node number.
    ''' </summary>
    Private Shared SupportList As New Dictionary(Of Integer, structSupportList)

    ''' <summary>
    ''' True when the node has no support or is not fixed in z.
    ''' </summary>
    Public Shared Function OmFriAnde(ByRef KNUT_base_1 As Integer) As Boolean
        If SupportList.ContainsKey(KNUT_base_1) Then
            Return SupportList.Item(KNUT_base_1).IFIXA2 = 0
        End If
        Return True
    End Function

    ''' <summary>
    ''' Support store driven by command. KOLL looks up a node and returns its support number, or 0
    ''' when it has none, together with flags and springs. Springs are zeroed first, but IFIXA is
    ''' left as passed when the node has no support.
    ''' </summary>
    Public Shared Sub UPPLAG(ByRef KNUT_base_1 As Integer, ByRef IFIXA As Integer(),
                      ByRef FjStyvhet As Single(), ByRef NR As Integer, ByRef COMND As String)

        If COMND = "KOLL" Then
            NR = 0
            FjStyvhet(1) = 0
            FjStyvhet(2) = 0
            FjStyvhet(3) = 0
            Dim data As structSupportList
            If SupportList.TryGetValue(KNUT_base_1, data) Then
                NR = data.nr
                data.Getdata(IFIXA, FjStyvhet)
            End If
        ElseIf COMND = "SAVE" Then
            Dim data As structSupportList
            ' SAVE numbers supports 1, 2, ... in save order; Dictionary.Add throws when the same
            ' node is saved twice.
            NR = SupportList.Count + 1
            data.nr = NR
            data.IFIXA1 = IFIXA(1)
            data.IFIXA2 = IFIXA(2)
            data.IFIXA3 = IFIXA(3)

            data.FjStyvhet1 = FjStyvhet(1)
            data.FjStyvhet2 = FjStyvhet(2)
            data.FjStyvhet3 = FjStyvhet(3)
            SupportList.Add(KNUT_base_1, data)
        ElseIf COMND = "LOAD" Then
            ' LOAD finds the support with number NR by linear search and returns its node, flags
            ' and springs; when nothing matches, the outputs are left unchanged.
            For Each item In SupportList
                If item.Value.nr = NR Then
                    KNUT_base_1 = item.Key
                    item.Value.Getdata(IFIXA, FjStyvhet)
                    Exit Sub
                End If
            Next
        ElseIf COMND = "INIT" Then
            SupportList.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Support number of a node, or -1 when it has none, whereas UPPLAG's KOLL gives 0 in that
    ''' case.
    ''' </summary>
    Public Shared Function GetUpplagId(ByRef KNUT_base_1 As Integer) As Integer
        Dim data As structSupportList
        If SupportList.TryGetValue(KNUT_base_1, data) Then
            Return data.nr
        Else
            Return -1
        End If
    End Function

End Class
