''' <summary>
''' Writes one report at a time into cyraDex.Doc: set Typ, then call Report. Every report reads
''' the current results from cyraDex.Construction.Lasteffekt and writes one row per
''' enumSnittkraftTyp value from 0 to 13.
''' </summary>
Public Class clsRapport
    Private Const ColWidth As Short = 7
    ''' <summary>
    ''' Backing field for Typ. It is read only by Report, so it must be set before Report is called.
    ''' </summary>
    Private meRapportTyp As enumReportType
    Private Dokument As New clsFileXMLBuffert
    ''' <summary>
    ''' Row labels indexed by enumSnittkraftTyp. Entries 0–6 are the max cases and 7–13 the min
    ''' cases in the same order: Px, Py, Pz, then four sigma corners.
    ''' </summary>
    Private szText(13) As String
    ''' <summary>
    ''' Reset to an empty string by Lastkomb_1; no other routine here touches it.
    ''' </summary>
    Private mCopyToClipBoardTxt As String
    ''' <summary>
    ''' Fills the 14 row labels. New calls it so that szText is complete before any report indexes
    ''' it.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        szText(0) = "Px max"
        szText(1) = "Py max"
        szText(2) = "Pz max"
        szText(3) = "Sigma max -x-y"
        szText(4) = "Sigma max +x-y"
        szText(5) = "Sigma max +x+y"
        szText(6) = "Sigma max -x+y"
        szText(7) = "Px min"
        szText(8) = "Py min"
        szText(9) = "Pz min"
        szText(10) = "Sigma min -x-y"
        szText(11) = "Sigma min +x-y"
        szText(12) = "Sigma min +x+y"
        szText(13) = "Sigma min -x+y"
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    Public Property Typ() As enumReportType
        Get
            Typ = meRapportTyp
        End Get
        Set(ByVal Value As enumReportType)
            meRapportTyp = Value
        End Set
    End Property
    ''' <summary>
    ''' Runs the one routine chosen by Typ. Some enum values share a routine: eGrundplatta and
    ''' eLastGrundPlatta both run Grundplatta, and eLagerkrafter and eLastLager both run
    ''' LagerKrafter. eLastkomb_e0 runs Lastkomb_2 without the e0 addition, while eLastkomb_L0_NCr
    ''' runs it with bcalc_e0 True. A value with no Case writes nothing.
    ''' </summary>
    Public Sub Report()
        Select Case meRapportTyp
            Case enumReportType.eLastkomb
                Lastkomb_1()
            Case enumReportType.eLastkomb_e0
                Lastkomb_2()
            Case enumReportType.eLastkomb_L0_NCr
                Lastkomb_2(True)
            Case enumReportType.eLastkomb2ec712
                Lastkomb2ec712()
            Case enumReportType.eGrundplatta
                Grundplatta()
            Case enumReportType.eBottenplattaSnittkrafter
                BottenplattaSnittkrafter()
            Case enumReportType.eLagerkrafter
                LagerKrafter()
            Case enumReportType.eLastGrundPlatta
                Grundplatta()
            Case enumReportType.eLastLager
                LagerKrafter()
            Case enumReportType.eLastkomb2ec225
                Lastkomb2ec225()
            Case enumReportType.eLastkomb2ec701
                Lastkomb2ec701()
            Case enumReportType.eIndata
                Indata()
            Case enumReportType.eLasteffekter
                ' These two cases hand the whole report over to Lasteffekt and its combination
                ' object; this class writes nothing itself for them.
                cyraDex.Construction.Lasteffekt.RapportLasteffekter()
            Case enumReportType.eLastkombinationer
                cyraDex.Construction.Lasteffekt.LastKomb.Comb.RapportLastkombinationer()
        End Select
    End Sub
    ''' <summary>
    ''' Writes the design load effects as one row per section-force type with six components, then a
    ''' Min and a Max row across all 14 rows. Extra columns are added depending on
    ''' Md2ordning.Metod.Index.
    ''' </summary>
    Private Sub Lastkomb_1()
        Dim szLastKombName As String = ""
        Dim i, m As Short
        Dim F(5) As Single
        Dim Fmax(5) As Single
        Dim Fmin(5) As Single

        i = 6
        m = 3

        Dokument.Clear()
        mCopyToClipBoardTxt = ""

        ' The heading joins the selected load combination text with the AktuellPlusHojd text.
        cyraDex.Doc.AddText("Lastkombination: " & cyraDex.Construction.Lasteffekt.LastKomb.Comb.Lista.text & " +" & cyraDex.Construction.Lasteffekt.Snittkrafter.AktuellPlusHojd.txt)

        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText("Dimensionerande lasteffekt@")
        cyraDex.Doc.AddRows(1)

        ' Start values of ±1e8 make sure the first row replaces them. For example, Fmax(0) starts
        ' at -1e8 and becomes 250 when the first Px is 250.
        For i = 0 To 5
            Fmax(i) = -100000000.0#
            Fmin(i) = 100000000.0#
        Next
        With cyraDex.Construction.Lasteffekt
            ' The header chosen here must follow the same Index cases as the row Select below, or
            ' the columns will not line up. Index 3 adds NB and L0 for both axes, index 4 adds
            ' only NB, and any other index shows just the six components.
            Select Case .Md2ordning.Metod.Index
                Case 3
                    cyraDex.Doc.AddText("                                                          x-x........  y-y..........")
                    cyraDex.Doc.AddText("               Px      Mx      Py     My       Pz      Mz     NB    L0     NB   L0")
                    cyraDex.Doc.AddText("               kN     kNm      kN     kNm      kN      kN")
                Case 4
                    cyraDex.Doc.AddText("                                                           x-x...... .y-y.......")
                    cyraDex.Doc.AddText("               Px      Mx      Py      My      Pz      Mz     NB        NB")
                    cyraDex.Doc.AddText("               kN      kNm     kN      kNm     kN      kN")
                Case Else
                    cyraDex.Doc.AddText("               Px     Mx       Py       My      Pz      Mz")
                    cyraDex.Doc.AddText("               kN     kNm      kN      kNm      kN      kN")
            End Select

            ' GetResult fills F in the order Px, Mx, Py, My, Pz, Mz, which matches the header. The
            ' same F array is reused for each of the 14 rows.
            For enumSnittkraftTyp As enumSnittkraftTyp = 0 To 13
                .LastKomb.GetResult(enumSnittkraftTyp, F)

                Select Case .Md2ordning.Metod.Index
                    Case 3
                        ' In this case NB is divided by 1000 before printing, and the y-y values
                        ' are written ahead of the x-x values.
                        cyraDex.Doc.AddWrite(New String() {"A", "T10", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0", "F5.1", "F8.0", "F5.1"}, New Object() {szText(enumSnittkraftTyp), F(0), F(1), F(2), F(3), F(4), F(5), .LastKomb.NB_y_y(enumSnittkraftTyp) / 1000, .LastKomb.L0_y_y(enumSnittkraftTyp), .LastKomb.NB_x_x(enumSnittkraftTyp) / 1000, .LastKomb.L0_x_x(enumSnittkraftTyp)})
                    Case 4
                        ' Here NB is written as returned, without the division by 1000 used for
                        ' index 3.
                        cyraDex.Doc.AddWrite(New String() {"A", "T10", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0"}, New Object() {szText(enumSnittkraftTyp), F(0), F(1), F(2), F(3), F(4), F(5), .LastKomb.NB_y_y(enumSnittkraftTyp), .LastKomb.NB_x_x(enumSnittkraftTyp)})
                    Case Else
                        cyraDex.Doc.AddWrite(New String() {"A", "T10", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0"}, New Object() {szText(enumSnittkraftTyp), F(0), F(1), F(2), F(3), F(4), F(5)})
                End Select

                ' Only the six load components feed Min and Max; the NB and L0 columns are not
                ' included.
                For i = 0 To 5
                    Fmax(i) = System.Math.Max(F(i), Fmax(i))
                    Fmin(i) = System.Math.Min(F(i), Fmin(i))
                Next
            Next
        End With

        cyraDex.Doc.AddText("@")
        cyraDex.Doc.AddWrite(New String() {"A", "T10", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0"}, New Object() {"Min", Fmin(0), Fmin(1), Fmin(2), Fmin(3), Fmin(4), Fmin(5)})
        cyraDex.Doc.AddWrite(New String() {"A", "T10", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0", "F8.0"}, New Object() {"Max", Fmax(0), Fmax(1), Fmax(2), Fmax(3), Fmax(4), Fmax(5)})
    End Sub
    ''' <summary>
    ''' Same table as Lastkomb_1 with wider columns. When bcalc_e0 is True, deltaMy_e0(Pz) is added
    ''' with the sign of My: F(3)&gt;0 adds it, and zero or negative My subtracts it. For example,
    ''' My=-40 with a term of 5 gives -45. Min and Max are taken after this change.
    ''' </summary>
    Private Sub Lastkomb_2(Optional ByVal bcalc_e0 As Boolean = False)
        Dim F(5) As Single
        Dim Fmax(5) As Single
        Dim Fmin(5) As Single
        Dim i As Integer
        For i = 0 To 5
            Fmax(i) = -100000000.0#
            Fmin(i) = 100000000.0#
        Next

        cyraDex.Doc.AddText("Dimensionerande lasteffekt")

        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText("                         Px        Mx        Py        My        Pz        Mz")
        cyraDex.Doc.AddText("                         kN        kNm       kN        kNm       kN        kN")

        With cyraDex.Construction.Lasteffekt
            For enumSnittkraftTyp As enumSnittkraftTyp = 0 To 13
                .LastKomb.GetResult(enumSnittkraftTyp, F)
                ' The change is made to F before the row is written, so both the printed row and
                ' the extrema use the adjusted My.
                If bcalc_e0 Then
                    If F(3) > 0 Then
                        F(3) += .Snittkrafter.deltaMy_e0(F(4))
                    Else
                        F(3) -= .Snittkrafter.deltaMy_e0(F(4))
                    End If
                End If
                cyraDex.Doc.AddWrite(New String() {"A", "T18", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1"}, New Object() {szText(enumSnittkraftTyp), F(0), F(1), F(2), F(3), F(4), F(5)})
                For i = 0 To 5
                    Fmax(i) = System.Math.Max(F(i), Fmax(i))
                    Fmin(i) = System.Math.Min(F(i), Fmin(i))
                Next
            Next
        End With

        cyraDex.Doc.AddText("@")
        cyraDex.Doc.AddWrite(New String() {"A", "T18", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1"}, New Object() {"Min", Fmin(0), Fmin(1), Fmin(2), Fmin(3), Fmin(4), Fmin(5)})
        cyraDex.Doc.AddWrite(New String() {"A", "T18", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1"}, New Object() {"Max", Fmax(0), Fmax(1), Fmax(2), Fmax(3), Fmax(4), Fmax(5)})

    End Sub
    ''' <summary>
    ''' Lists the 14 results with columns reordered to Px, Py, Pz, Mx and My, with My negated. Every
    ''' row gets the same label, sz0, not the szText label.
    ''' </summary>
    Private Sub Lastkomb2ec712()
        Dim sz As String = ""
        Dim sz0 As String = ""
        Dim F(5) As Single

        ' sz0 comes from the combination list index: 0–3 and 7 give Brottstadie, 4–5 give
        ' Bruksgräns and 6 gives Sättning. Any other index leaves sz0 empty.
        Select Case cyraDex.Construction.Lasteffekt.LastKomb.Comb.Lista.Index
            Case 0 To 3
                sz0 = "Brottstadie"
            Case 4, 5
                sz0 = "Bruksgräns"
            Case 6
                sz0 = "Sättning"
            Case 7
                sz0 = "Brottstadie"
        End Select

        cyraDex.Doc.AddText("Lastkombination: " & cyraDex.Construction.Lasteffekt.LastKomb.Comb.Lista.text & " +" & cyraDex.Construction.Lasteffekt.Snittkrafter.AktuellPlusHojd.txt)
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText("                         Px        Py        Pz        Mx        My")
        cyraDex.Doc.AddText("                         kN        kN        kN        kNm       kNm")

        With cyraDex.Construction.Lasteffekt
            For enumSnittkraftTyp As enumSnittkraftTyp = 0 To 13
                .LastKomb.GetResult(enumSnittkraftTyp, F)
                cyraDex.Doc.AddWrite(New String() {"A", "T18", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1"}, New Object() {sz0, F(0), F(2), F(4), F(1), -F(3)})
            Next
        End With

    End Sub
    ''' <summary>
    ''' Checks the foundation plate for each row. It computes the horizontal/vertical ratio, the
    ''' eccentricities, the effective widths, the uniform pressure over the effective area, and an
    ''' eccentricity ratio against 3/5 of each plate width. A Min and Max summary follows.
    ''' </summary>
    Private Sub Grundplatta()
        Dim sz As String = ""
        Dim F(5) As Single
        Dim Pz As Single
        Dim e1, e2, q1, q2 As Single
        Dim qmax As Single

        Dim Pzmax As Single = -999999
        Dim Pzmin As Single = 999999
        Dim qmaxmax As Single = -999999
        Dim qmaxmin As Single = 999999
        With cyraDex.Construction.Lasteffekt

            cyraDex.Doc.AddWrite(New String() {"A", "T18", "A"}, New Object() {.LastKomb.Comb.Lista.text, " Pxy/Pz ex=My/Pz ey=Mx/Pz bx,eff  by,eff      q  e/(3/5)"})
            For enumSnittkraftTyp As enumSnittkraftTyp = 0 To 13

                .LastKomb.GetResult(enumSnittkraftTyp, F)

                ' Rows with |Pz| ≤ 1 are skipped and leave no line, so they never divide by a
                ' near-zero vertical load. If every row is skipped, the Min and Max lines print
                ' the ±999999 start values.
                If System.Math.Abs(F(4)) > 1 Then
                    ' Despite its name, Pz here holds sqrt(Px²+Py²)/Pz, the ratio shown in the
                    ' Pxy/Pz column.
                    Pz = System.Math.Sqrt((F(0) ^ 2 + F(2) ^ 2)) / F(4)
                    e2 = F(1) / F(4)
                    ' The resultant sits at ypc+e2 from the edge. The effective width is twice its
                    ' distance to the nearer edge. For example, BY=4, ypc=2 and e2=0.5 give 2.5,
                    ' and min(5, 3) = 3. A resultant outside the plate gives a negative width.
                    q2 = .ypc.num + e2
                    q2 = System.Math.Min(q2 * 2, (.BY.num - q2) * 2)

                    ' The x eccentricity uses -My/Pz, while y uses +Mx/Pz. This pairs My with
                    ' BX/xpc and Mx with BY/ypc.
                    e1 = -F(3) / F(4)
                    q1 = .xpc.num + e1
                    q1 = System.Math.Min(q1 * 2, (.BX.num - q1) * 2)

                    ' Pz is spread evenly over the effective rectangle. For example, Pz=1200 on
                    ' 3×2 gives 200.
                    qmax = F(4) / (q1 * q2)

                    ' The value is 1 when the resultant lies on an ellipse with semi-axes 0.6·BX
                    ' and 0.6·BY.
                    Dim eccentricitet As Single = System.Math.Sqrt((e1 / (3 * .BX.num / 5)) ^ 2 + (e2 / (3 * .BY.num / 5)) ^ 2)

                    cyraDex.Doc.AddWrite(New String() {"A", "T18", "F8.2", "F8.2", "F8.2", "F8.2", "F8.1", "F8.1", "F8.1"}, New Object() {szText(enumSnittkraftTyp), Pz, e1, e2, q1, q2, qmax, eccentricitet})
                    Pzmax = System.Math.Max(Pz, Pzmax)
                    Pzmin = System.Math.Min(Pz, Pzmin)
                    qmaxmax = System.Math.Max(qmax, qmaxmax)
                    qmaxmin = System.Math.Min(qmax, qmaxmin)
                End If
            Next

            cyraDex.Doc.AddText("@")

            cyraDex.Doc.AddWrite(New String() {"A", "T18", "F8.2", "T58", "F8.1"}, New Object() {"Min", Pzmin, qmaxmin})
            cyraDex.Doc.AddWrite(New String() {"A", "T18", "F8.2", "T58", "F8.1"}, New Object() {"Max", Pzmax, qmaxmax})
        End With
    End Sub
    ''' <summary>
    ''' Computes bending moments and shear forces in the bottom plate along x. It uses a uniform
    ''' pressure block of width q1 centred on the resultant, and evaluates it at the four sections
    ''' xm_left, xm_right, xv_left and xv_right.
    ''' </summary>
    Private Sub BottenplattaSnittkrafter()



        Dim sz As String = ""
        Dim F(5) As Single
        Dim e1, e2, q1, q2 As Single

        Dim xmax As Single
        Dim xmin As Single
        Dim ex_xm As Single
        Dim qv1 As Single
        Dim qv2 As Single
        Dim alfa As Single
        Dim VEdx_xvv As Single

        Dim MEdx_xmv_max As Single = -999999
        Dim MEdx_xmh_max As Single = -999999
        Dim VEdx_xmv_max As Single = -999999
        Dim VEdx_xmh_max As Single = -999999
        Dim VEdx_xvv_max As Single = -999999
        Dim VEdx_xvh_max As Single = -999999
        Dim MEdx_xmv_min As Single = 999999
        Dim MEdx_xmh_min As Single = 999999
        Dim VEdx_xmv_min As Single = 999999
        Dim VEdx_xmh_min As Single = 999999
        Dim VEdx_xvv_min As Single = 999999
        Dim VEdx_xvh_min As Single = 999999


        With cyraDex.Construction.Lasteffekt

            cyraDex.Doc.AddText("Lastkombination: " & .LastKomb.Comb.Lista.text & " +" & cyraDex.Construction.Lasteffekt.Snittkrafter.AktuellPlusHojd.txt)
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddText("Snittkrafter bottenplatta")
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddText("xmv=" & .xm_left.txt & " xmh=" & .xm_right.txt & " xvv=" & .xv_left.txt & " xvh=" & .xv_right.txt)
            cyraDex.Doc.AddRows(1)
            ' The header names six columns, but each row also prints the two load factors after
            ' them.
            cyraDex.Doc.AddWrite(New String() {"A", "T18", "A"}, New Object() {.LastKomb.Comb.Lista.text, "  MEd,xmv  MEd,xmh  VEd,xmv  VEd,xmh  VEd,xvv  VEd,xvh  "})

            Dim Lastkoeff_egentyngd_d As Single
            Dim Lastkoeff_lastpabank As Single


            For enumSnittkraftTyp As enumSnittkraftTyp = 0 To 13

                .LastKomb.GetResult(enumSnittkraftTyp, F)

                Lastkoeff_egentyngd_d = .LastKomb.LastFaktor_Egentyngd_d(enumSnittkraftTyp)
                Lastkoeff_lastpabank = .LastKomb.LastFaktor_Lastpabank(enumSnittkraftTyp)

                ' Same near-zero Pz filter and effective-width calculation as Grundplatta. Skipped
                ' rows are left out of the extrema.
                If System.Math.Abs(F(4)) > 1 Then
                    e2 = F(1) / F(4)
                    q2 = .ypc.num + e2
                    q2 = System.Math.Min(q2 * 2, (.BY.num - q2) * 2)

                    e1 = -F(3) / F(4)
                    q1 = .xpc.num + e1
                    q1 = System.Math.Min(q1 * 2, (.BX.num - q1) * 2)

                    ' alfa is the uniform pressure over the effective area, and MEdx and VEdx
                    ' scale by it.
                    alfa = F(4) / (q1 * q2)

                    ' Because q1 is twice the distance to the nearer edge, the block [qv1, qv2] is
                    ' always centred on ex_xm. For example, BX=4 and ex_xm=1.5 give q1=3 and a
                    ' block from 0 to 3.
                    ex_xm = .xpc.num + e1
                    If ex_xm < .BX.num / 2 Then
                        qv1 = 0
                        qv2 = q1
                    Else
                        qv1 = .BX.num - q1
                        qv2 = .BX.num
                    End If
                    ' A left section only picks up load when it lies right of the block start;
                    ' otherwise both values are zero.
                    If cyraDex.Construction.Lasteffekt.xm_left.num > qv1 Then
                        ' From here on, xmax, xmin, e1, e2 and q1 are reused to hold MEd,xmv,
                        ' VEd,xmv, MEd,xmh, VEd,xmh and VEd,xvh. q1 may only be overwritten after
                        ' qv2 and alfa have been taken from it.
                        xmax = MEdx(.xm_left.num, ex_xm, qv1, qv2, alfa, True) 'MEd,xmv
                        xmin = VEdx(.xm_left.num, ex_xm, qv1, qv2, alfa, True) 'VEd,xmv
                    Else
                        xmax = 0
                        xmin = 0
                    End If
                    ' A right section only takes load when it lies left of the block end. This
                    ' guard also keeps MEdx and VEdx from being called with x beyond xq2 on the
                    ' right side, a case they do not return zero for.
                    If cyraDex.Construction.Lasteffekt.xm_right.num < qv2 Then
                        e1 = MEdx(.xm_right.num, ex_xm, qv1, qv2, alfa, False) 'MEd,xmh
                        e2 = VEdx(.xm_right.num, ex_xm, qv1, qv2, alfa, False) 'VEd,xmh
                    Else
                        e1 = 0
                        e2 = 0
                    End If
                    If cyraDex.Construction.Lasteffekt.xv_left.num > qv1 Then
                        VEdx_xvv = VEdx(.xv_left.num, ex_xm, qv1, qv2, alfa, True) 'VEd,xvv
                    Else
                        VEdx_xvv = 0
                    End If
                    If cyraDex.Construction.Lasteffekt.xv_right.num < qv2 Then
                        q1 = VEdx(.xv_right.num, ex_xm, qv1, qv2, alfa, False) 'VEd,xvh
                    Else
                        q1 = 0
                    End If

                    ' The printed order pairs the values as moment at xmv, moment at xmh, shear at
                    ' xmv, shear at xmh, then the two shear sections, then the two load factors.
                    cyraDex.Doc.AddWrite(New String() {"A", "T18", "F9.1", "F9.1", "F9.1", "F9.1", "F9.1", "F9.1", "F5.2", "F5.2"}, New Object() {szText(enumSnittkraftTyp), xmax, e1, xmin, e2, VEdx_xvv, q1, Lastkoeff_egentyngd_d, Lastkoeff_lastpabank})
                    MEdx_xmv_max = System.Math.Max(xmax, MEdx_xmv_max)
                    MEdx_xmh_max = System.Math.Max(e1, MEdx_xmh_max)
                    VEdx_xmv_max = System.Math.Max(xmin, VEdx_xmv_max)
                    VEdx_xmh_max = System.Math.Max(e2, VEdx_xmh_max)
                    VEdx_xvv_max = System.Math.Max(VEdx_xvv, VEdx_xvv_max)
                    VEdx_xvh_max = System.Math.Max(q1, VEdx_xvh_max)
                    MEdx_xmv_min = System.Math.Min(xmax, MEdx_xmv_min)
                    MEdx_xmh_min = System.Math.Min(e1, MEdx_xmh_min)
                    VEdx_xmv_min = System.Math.Min(xmin, VEdx_xmv_min)
                    VEdx_xmh_min = System.Math.Min(e2, VEdx_xmh_min)
                    VEdx_xvv_min = System.Math.Min(VEdx_xvv, VEdx_xvv_min)
                    VEdx_xvh_min = System.Math.Min(q1, VEdx_xvh_min)
                End If
            Next

            cyraDex.Doc.AddText("@")

            cyraDex.Doc.AddWrite(New String() {"A", "T18", "F9.1", "F9.1", "F9.1", "F9.1", "F9.1", "F9.1"}, New Object() {"Min", MEdx_xmv_min, MEdx_xmh_min, VEdx_xmv_min, VEdx_xmh_min, VEdx_xvv_min, VEdx_xvh_min})
            cyraDex.Doc.AddWrite(New String() {"A", "T18", "F9.1", "F9.1", "F9.1", "F9.1", "F9.1", "F9.1"}, New Object() {"Max", MEdx_xmv_max, MEdx_xmh_max, VEdx_xmv_max, VEdx_xmh_max, VEdx_xvv_max, VEdx_xvh_max})
        End With
    End Sub

    ''' <summary>
    ''' Moment at x from the pressure block [xq1, xq2] of intensity q. With bLeft True it counts the
    ''' load to the left of x; past the block it uses the full resultant times (x-ex). For example,
    ''' q=100 on 0..3 with ex=1.5 gives 200 at x=2 and 600 at x=3.5.
    ''' </summary>
    Private Function MEdx(ByVal x As Single, ByVal ex As Single, ByVal xq1 As Single, ByVal xq2 As Single, ByVal q As Single, ByVal bLeft As Boolean) As Single

        If bLeft Then
            If x > xq2 Then
                MEdx = q * (xq2 - xq1) * (x - ex)
            ElseIf x > xq1 Then
                MEdx = q * (x - xq1) ^ 2 / 2
            Else
                MEdx = 0
            End If
        Else
            ' Right side, mirrored: left of the block the whole resultant acts with lever ex-x,
            ' otherwise only the part from x to xq2. There is no zero case past xq2; the caller's
            ' guard rules that out.
            If x < xq1 Then
                MEdx = q * (xq2 - xq1) * (ex - x)
            Else
                MEdx = q * (xq2 - x) ^ 2 / 2
            End If
        End If

    End Function
    ''' <summary>
    ''' Shear at x is the pressure resultant on the chosen side of x. It is either the full block
    ''' q·(xq2-xq1) or the part between x and the block edge. For example, q=100 on 0..3 gives 200
    ''' at x=2 from the left and 100 from the right.
    ''' </summary>
    Private Function VEdx(ByVal x As Single, ByVal ex As Single, ByVal xq1 As Single, ByVal xq2 As Single, ByVal q As Single, ByVal bLeft As Boolean) As Single

        If bLeft Then
            If x > xq2 Then
                VEdx = q * (xq2 - xq1)
            ElseIf x > xq1 Then
                VEdx = q * (x - xq1)
            Else
                VEdx = 0
            End If
        Else
            If x < xq1 Then
                VEdx = q * (xq2 - xq1)
            Else
                VEdx = q * (xq2 - x)
            End If
        End If

    End Function
    ''' <summary>
    ''' Splits each row's vertical load over the bearings. Pz/Antal is the share per bearing, and
    ''' Mx/cc adds to one and takes from the other.
    ''' </summary>
    Private Sub LagerKrafter()

        ' *** Lager räkning

        Dim sz As String = ""
        Dim Ht As Single
        Dim F(5) As Single
        Dim Pz_min, Pz_max As Single

        With cyraDex.Construction.Lasteffekt

            cyraDex.Doc.AddWrite(New String() {"T18", "A"}, New Object() {"       Px       Py   Pz,min   Pz,max"})
            For enumSnittkraftTyp As enumSnittkraftTyp = 0 To 13
                .LastKomb.GetResult(enumSnittkraftTyp, F)
                ' For example, Pz=1000, Antal=2, Mx=200 and cc=2 give 600 and 400.
                Pz_max = F(4) / .Snittkrafter.Lager.Antal.num + F(1) / .Snittkrafter.Lager.cc.num
                Pz_min = F(4) / .Snittkrafter.Lager.Antal.num - F(1) / .Snittkrafter.Lager.cc.num
                ' A negative Mx makes the subtracted value the larger one, so the two are swapped
                ' to keep Pz,min ≤ Pz,max.
                If Pz_min > Pz_max Then
                    Ht = Pz_max : Pz_max = Pz_min : Pz_min = Ht
                End If
                cyraDex.Doc.AddWrite(New String() {"A", "T18", "F9.0", "F9.0", "F9.0", "F9.0"}, New Object() {szText(enumSnittkraftTyp), F(0), F(2), Pz_min, Pz_max})
            Next
        End With
    End Sub
    ''' <summary>
    ''' Compares ULS results from LastKomb with SLS results from LastKombSLS for the row types
    ''' flagged in mcBool. Pz is negated to give NEd, then My and Mx follow.
    ''' </summary>
    Private Sub Lastkomb2ec225()
        Dim Pd(5) As Single
        Dim Pk(5) As Single
        ' Unset entries stay False, so types 8 and 10 are never reported.
        Dim mcBool(13) As Boolean
        Dim szLastKombName As String = ""

        mcBool(0) = True
        mcBool(1) = True
        mcBool(2) = True
        mcBool(3) = True
        mcBool(4) = True
        mcBool(5) = True
        mcBool(6) = True
        mcBool(7) = True
        mcBool(9) = True
        mcBool(11) = True
        mcBool(12) = True
        mcBool(13) = True

        Dokument.Clear()
        cyraDex.Doc.AddText("Lastkombination: " & cyraDex.Construction.Lasteffekt.LastKomb.Comb.Lista.text & " +" & cyraDex.Construction.Lasteffekt.Snittkrafter.AktuellPlusHojd.txt)
        cyraDex.Doc.AddWrite(New String() {"T18", "A"}, New Object() {"NEd ULS  MEdy ULS  MEdz ULS  NEd SLS   MEdy SLS    MEdz SLS"})
        For enumSnittkraftTyp As enumSnittkraftTyp = 0 To 13
            If mcBool(enumSnittkraftTyp) Then
                cyraDex.Construction.Lasteffekt.LastKomb.GetResult(enumSnittkraftTyp, Pd)
                cyraDex.Construction.Lasteffekt.LastKombSLS.GetResult(enumSnittkraftTyp, Pk)
                Dim My_ed As Single
                Dim My_ek As Single
                ' The e0 addition follows the same sign rule as Lastkomb_2 but is applied only to
                ' the ULS moment. The SLS moment is copied unchanged in both branches.
                If Pd(3) > 0 Then
                    My_ed = Pd(3) + cyraDex.Construction.Lasteffekt.Snittkrafter.deltaMy_e0(Pd(4))
                    My_ek = Pk(3)
                Else
                    My_ed = Pd(3) - cyraDex.Construction.Lasteffekt.Snittkrafter.deltaMy_e0(Pd(4))
                    My_ek = Pk(3)
                End If
                cyraDex.Doc.AddWrite(New String() {"A", "T18", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1"}, New Object() {szText(enumSnittkraftTyp), -Pd(4), My_ed, Pd(1), -Pk(4), My_ek, Pk(1)})
            End If
        Next
    End Sub
    ''' <summary>
    ''' Lists all 14 results with the components reordered to Px, Py, Pz, Mx, My, Mz. No adjustment
    ''' or Min/Max summary is added.
    ''' </summary>
    Private Sub Lastkomb2ec701()
        Dim P(5) As Single
        Dim szLastKombName As String = ""

        Dokument.Clear()
        cyraDex.Doc.AddText("Lastkombination: " & cyraDex.Construction.Lasteffekt.LastKomb.Comb.Lista.text & " +" & cyraDex.Construction.Lasteffekt.Snittkrafter.AktuellPlusHojd.txt)
        cyraDex.Doc.AddWrite(New String() {"T18", "A"}, New Object() {"PxEd     PyEd     PzEd     MxEd     MyEd     MzEd"})
        For enumSnittkraftTyp As enumSnittkraftTyp = 0 To 13
            cyraDex.Construction.Lasteffekt.LastKomb.GetResult(enumSnittkraftTyp, P)
            cyraDex.Doc.AddWrite(New String() {"A", "T18", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1", "F10.1"}, New Object() {szText(enumSnittkraftTyp), P(0), P(2), P(4), P(1), P(3), P(5)})
        Next
    End Sub
    ''' <summary>
    ''' Writes the input data: bearings, plate dimensions and section positions. It then appends the
    ''' skew report and the second-order report, in that order.
    ''' </summary>
    Private Sub Indata()

        cyraDex.Doc.AddRub("Indata")

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText("Lager...@")
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"Typ.......................................", cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.Typ.text})
        cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"Antal.....................................", cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.Antal.txt})
        ' The c/c spacing is only listed for exactly two bearings, matching LagerKrafter's use of
        ' cc as the lever between them.
        If cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.Antal.num = 2 Then
            cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"c/c.....................................", cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.cc.txt & " m"})
        End If
        cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"areaPTFE................................", cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.areaPTFE.txt & " m²"})

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText("Mått grundplatta..@")
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"bx........................................", cyraDex.Construction.Lasteffekt.BX.txt & " m"})
        cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"by........................................", cyraDex.Construction.Lasteffekt.BY.txt & " m"})
        cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"xpc.......................................", cyraDex.Construction.Lasteffekt.xpc.txt & " m"})
        cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"ypc.......................................", cyraDex.Construction.Lasteffekt.ypc.txt & " m"})

        cyraDex.Doc.AddRows(2)
        ' The section block is only written when an xm position is nonzero. Then each of the four
        ' positions is listed only if it is nonzero, so xv values are not shown when both xm
        ' values are zero.
        If cyraDex.Construction.Lasteffekt.xm_left.num <> 0 Or cyraDex.Construction.Lasteffekt.xm_right.num <> 0 Then

            cyraDex.Doc.AddText("Mått snittkrafter..@")
            cyraDex.Doc.AddRows(1)
            If cyraDex.Construction.Lasteffekt.xm_left.num <> 0 Then
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"xm_left...................................", cyraDex.Construction.Lasteffekt.xm_left.txt & " m"})
            End If
            If cyraDex.Construction.Lasteffekt.xm_right.num <> 0 Then
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"xm_right..................................", cyraDex.Construction.Lasteffekt.xm_right.txt & " m"})
            End If
            If cyraDex.Construction.Lasteffekt.xv_left.num <> 0 Then
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"xv_left...................................", cyraDex.Construction.Lasteffekt.xv_left.txt & " m"})
            End If
            If cyraDex.Construction.Lasteffekt.xv_right.num <> 0 Then
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, New Object() {"xv_right..................................", cyraDex.Construction.Lasteffekt.xv_right.txt & " m"})
            End If
        End If

        ' These two calls add their own sections to the same document after the input listing.
        cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.report()
        cyraDex.Construction.Lasteffekt.Md2ordning.Report()

    End Sub
End Class
