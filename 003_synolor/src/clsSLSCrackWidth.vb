''' <summary>
''' Computes crack widths for each line in clsLines, each section of its geometry path and both
''' force envelopes, and stores the results in CrackWidthBuffer keyed by line, section and envelope
''' for Report to print. Calc takes the design forces from its own Force. Where the given
''' clsSLSCrackControl has combinations for a line, the second force pair comes from that object's
''' Force; otherwise N is reused and M is scaled by 1.5. The shared clsSectionConcreteSLS does the
''' calculation, and AsCalc then receives its reinforcement data under the SMAX command. Fieff and
''' the force settings are persisted through the input-parameter store.
''' </summary>
Public Class clsSLSCrackWidth
    '-----------------------------------------------------------------------------------
    Private DimConcreteSLS As clsSectionConcreteSLS
    Private ePathType As enumPathType
    ''' <summary>
    ''' Built in New from the section's AsTop and AsBottom, and cleared at the start of every valid
    ''' Calc run.
    ''' </summary>
    Public AsCalc As clsAsCalc
    Public Force As New clsSectionForce_bas(clsSectionForce_bas.enumType.SLSCrackWidth)
    ''' <summary>
    ''' Results per line, section and envelope, written only for the passes Calc actually computes.
    ''' Calc does not clear it.
    ''' </summary>
    Public CrackWidthBuffer As New clsRsprikBuffer()
    ''' <summary>
    ''' Input value copied into the section's fiEff before each CrackWidth call and stored under
    ''' eParam_FIeff_QP.
    ''' </summary>
    Public Fieff As New clsFlyttal(0, 2, "0.00", 1)
    '-----------------------------------------------------------------------------------
    Public Sub New(ByVal PathType As enumPathType, ByRef DimConcreteSLS As clsSectionConcreteSLS)
        ePathType = PathType
        Me.DimConcreteSLS = DimConcreteSLS
        ' DimConcreteSLS must not be Nothing here, since its AsTop and AsBottom are read at once.
        AsCalc = New clsAsCalc(ePathType, DimConcreteSLS.AsTop, DimConcreteSLS.AsBottom)
    End Sub
    '-----------------------------------------------------------------------------------
    Public Sub clear()
        ' Empties the reinforcement data, the forces and the stored widths; Fieff is left as it
        ' is.
        AsCalc.Clear()
        Force.Clear()
        CrackWidthBuffer.clear()
    End Sub
    '-----------------------------------------------------------------------------------
    Public Sub Calc(ByVal ULSBending As clsULSBending, ByVal SLSCrackControl As clsSLSCrackControl)
        '-----------------------------------------------------------------------------------
        Dim NEdMin As Single
        Dim MEdMin As Single
        Dim NEdMax As Single
        Dim MEdMax As Single
        Dim pMatt As New typeSectionGeometry
        Dim pTensionSide As enumSectionTensionSide
        Dim SLSStatus As enumSLSStatusCode
        '
        If Force.Valid Then
            Dim NEd As Single
            Dim MEd As Single
            Dim NEdPerm As Single
            Dim MEdPerm As Single
            Dim bCalc As Boolean
            Debug.Print("clsSLSCrackWidth")
            AsCalc.Clear()

            ' The loops cover every line known to clsLines and every section of that line's path,
            ' rather than a caller's list as Report does.
            For iLine As Integer = 0 To clsLines.Count - 1

                '
                For iEnvelope As enumEnvelope = enumEnvelope.min To enumEnvelope.max
                    '
                    For iSection As Integer = 0 To basCyraDex.cyraDex.Construction.Geometry.path.Count(iLine) - 1
                        '
                        Force.Load(iLine, iSection, NEdMin, MEdMin, NEdMax, MEdMax, Nothing)
                        ' This is the default second pair: N is copied and M is multiplied by 1.5,
                        ' so for example MEdMax 0.2 gives MEdPerm 0.3. It applies only when the
                        ' crack-control force has no combinations for this line.
                        If iEnvelope = enumEnvelope.min Then
                            NEd = NEdMin
                            MEd = MEdMin
                            NEdPerm = NEdMin
                            MEdPerm = MEdMin * 1.5
                        Else
                            NEd = NEdMax
                            MEd = MEdMax
                            NEdPerm = NEdMax
                            MEdPerm = MEdMax * 1.5
                        End If
                        'läs av moment och normalkraft
                        If SLSCrackControl.Force.Count(iLine) > 0 Then 'P-kombinationer finns...
                            'ny last
                            SLSCrackControl.Force.Load(iLine, iSection, NEdMin, MEdMin, NEdMax, MEdMax, Nothing)
                            ' Only the Perm pair takes the reloaded values; NEd and MEd keep this
                            ' object's own forces. The NEdMin to MEdMax locals now hold the
                            ' crack-control values until the next Load at the top of the loop.
                            If iEnvelope = enumEnvelope.min Then
                                NEdPerm = NEdMin
                                MEdPerm = MEdMin
                            Else
                                NEdPerm = NEdMax
                                MEdPerm = MEdMax
                            End If
                        End If
                        With DimConcreteSLS
                            ' pMatt is first read for this section on the current envelope, and
                            ' GetMatt runs again once the side is known.
                            basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(iLine, iSection, iEnvelope, pMatt)
                            ' The tension side is judged from the design pair NEd and MEd, not
                            ' from the Perm pair.
                            pTensionSide = .TensionSide(NEd, MEd, pMatt.h, pMatt.en)
                            ' Top tension is computed only on the min pass and any other side only
                            ' on the max pass, so each envelope key is saved at most once per
                            ' section. Example: top tension under min forces and bottom under max
                            ' forces saves both keys, while top tension under both saves only min.
                            Select Case pTensionSide
                                Case enumSectionTensionSide.eTop
                                    bCalc = iEnvelope = enumEnvelope.min
                                    basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(iLine, iSection, enumEnvelope.min, pMatt)
                                Case Else
                                    bCalc = iEnvelope = enumEnvelope.max
                                    basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(iLine, iSection, enumEnvelope.max, pMatt)
                            End Select
                            '
                            If bCalc Then
                                .matt = pMatt

                                .fiEff = Fieff.num

                                ' CrackWidth takes the Perm pair first, then the design pair, then
                                ' the chosen geometry's h and en. Its status is stored with the
                                ' results and decides later how Report prints the row.
                                SLSStatus = .CrackWidth(NEdPerm, MEdPerm, NEd, MEd, pMatt.h, pMatt.en)

                                '
                                AsCalc.DataAccess(iLine, iSection, .AsTop.d, .AsTop.Area, .AsBottom.d, .AsBottom.Area, "SMAX")
                                '
                                Debug.Print(iLine & vbTab & _
                                            iSection & vbTab & _
                                            CType(iEnvelope, Integer) & vbTab & _
                                            .StdII.k1.ToString & vbTab & _
                                            .kt.ToString & vbTab & _
                                            .srm.ToString & vbTab & _
                                            .StdII.Mdcracked.ToString & vbTab & _
                                            .StdII.Sigmastedge.ToString & vbTab & _
                                            .esmecm.ToString & vbTab & _
                                            .wk.ToString & vbTab & _
                                            SLSStatus.ToString _
                                           )
                                '
                                CrackWidthBuffer.DataAccess(iLine, iSection, iEnvelope, .StdII.k1, .kt, .srm, .StdII.Mdcracked, .StdII.Sigmastedge, .esmecm, .wk, SLSStatus, "SAVE")
                            End If
                        End With
                    Next
                Next
            Next
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Public Sub Report(ByRef Lines As List(Of Integer), ByRef lAntalSnitt As Integer)
        Const Table_ As String = "@"

        Dim KapText() As String
        Dim Kap1(0 To 4) As String
        Kap1(0) = "Crack width calculation (Ec2 7.3.4)..........................." & Table_
        Kap1(1) = "SLS min curve................................................." & Table_
        Kap1(2) = "SLS max curve................................................." & Table_
        Kap1(3) = "Line  Sect    k1   kt   Srm     Msr Sigma,st    esm-ecm      wk "
        Kap1(4) = " no    no                mm     kNm    MPa     promille      mm"

        Dim Kap2(0 To 4) As String
        Kap2(0) = "Sprickvidder enligt (Ec2 7.3.4).............................." & Table_
        Kap2(1) = "SLS, minkurva........................................." & Table_
        Kap2(2) = "SLS, maxkurva........................................." & Table_
        Kap2(3) = "Linje Sektion k1   kt   Srm     Msr Sigma,st    esm-ecm      wk "
        Kap2(4) = " no    no                mm     kNm    MPa     promille      mm"
        '
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            KapText = Kap2
        Else
            KapText = Kap1
        End If
        '
        Dim SLSStatus As enumSLSStatusCode

        Dim sigmaST As Single, wk As Single, esmecm As Single, Mcr As Single, SrcMax As Single
        Dim k1 As Single, kt As Single
        Const FraTextW As String = "F7.2"

        ' One table per envelope, min first; each table is closed before the next envelope starts.
        For iEnvelope As enumEnvelope = enumEnvelope.min To enumEnvelope.max
            basCyraDex.cyraDex.Doc.BeginTable(5)
            For Each iLine As Integer In Lines
                For iSection As Integer = 0 To lAntalSnitt - 1
                    ' Only sections flagged by Reportstd.omUtSnitt are printed; the rest are
                    ' skipped without leaving a row.
                    If basCyraDex.cyraDex.Construction.Reportstd.omUtSnitt(iSection) Then
                        If iLine = 0 And iSection = 0 Then
                            If iEnvelope = enumEnvelope.min Then
                                basCyraDex.cyraDex.Doc.AddRows(2)
                                basCyraDex.cyraDex.Doc.AddText(KapText(0))
                                basCyraDex.cyraDex.Doc.AddRows(1)
                                basCyraDex.cyraDex.Doc.AddText(KapText(1))
                            Else
                                basCyraDex.cyraDex.Doc.AddRows(2)
                                basCyraDex.cyraDex.Doc.AddText(KapText(2))
                            End If
                        End If
                        ' Column headings are written whenever Doc.PrintHeading(1) returns True,
                        ' which can happen in the middle of a table.
                        If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
                            basCyraDex.cyraDex.Doc.AddRows(1)
                            basCyraDex.cyraDex.Doc.AddText(KapText(3))
                            basCyraDex.cyraDex.Doc.AddText(KapText(4))
                        End If
                        ' The result is not checked. For a key Calc did not save, which happens
                        ' for the pass that did not match the tension side, the locals keep the
                        ' previous row's values.
                        CrackWidthBuffer.DataAccess(iLine, iSection, iEnvelope, k1, kt, SrcMax, Mcr, sigmaST, esmecm, wk, SLSStatus, "LOAD")
                        Select Case SLSStatus
                            Case enumSLSStatusCode.Ok, enumSLSStatusCode.I, enumSLSStatusCode.II
                                ' Values are scaled to the heading units: Srm in metres becomes
                                ' millimetres through Math.Round, which takes .5 to even; the
                                ' moment times 1000 gives kNm; esm-ecm times 1000 gives per mille;
                                ' and wk times 1000 gives mm, so a wk of 0.00025 prints as 0.25.
                                basCyraDex.cyraDex.Doc.AddWrite(New String() {"A", "I6", FraTextW, "F5.2", "I7", "F9.1", "F7.1", "F11.3", "F9.2"}, _
                                New Object() {clsLines.desc4(iLine), iSection + 1, k1, kt, Math.Round(SrcMax * 1000.0), Mcr * 1000.0, sigmaST, esmecm * 1000.0, wk * 1000.0})
                            Case enumSLSStatusCode.SectionError
                                basCyraDex.cyraDex.Doc.AddWrite(New String() {"A", "I6", "A"}, New Object() {clsLines.desc4(iLine), iSection + 1, "Calculation error"})
                            Case enumSLSStatusCode.ToManyLayers
                                basCyraDex.cyraDex.Doc.AddWrite(New String() {"A", "I6", FraTextW, "F5.2", "I7", "F9.1", "F7.1", "F11.3", "F9.2", "A"}, _
                                New Object() {clsLines.desc4(iLine), iSection + 1, k1, kt, Math.Round(SrcMax * 1000.0), Mcr * 1000.0, sigmaST, esmecm * 1000.0, wk * 1000.0, "Too many rebar layers"})
                        End Select

                    End If
                Next
            Next
            basCyraDex.cyraDex.Doc.EndTable()
        Next
    End Sub
    '-----------------------------------------------------------------------------------
    Function Modifierad_SetIndataParam() As Boolean
        Const ThisMethod As String = "Modifierad_SetIndataParam"
        ' Parameters are written back only when something changed, and the returned flag reports
        ' whether that write happened.
        Dim Status As Boolean = Modifierad()
        If Status Then SetIndataParam()
        Return Status
    End Function
    '-----------------------------------------------------------------------------------
    Function Modifierad() ' As Boolean
        Const ThisMethod As String = "Modifierad"
        ' Force changes count only when Force.SetAndGetIndataParam is True. VB's Or evaluates both
        ' Modifierad calls, and the untyped function returns the Boolean as an Object.
        If Force.SetAndGetIndataParam Then
            Return Fieff.Modifierad Or _
                   Force.Modifierad
        Else
            Return Fieff.Modifierad
        End If
    End Function
    '-----------------------------------------------------------------------------------
    Sub SetIndataParam()
        Const ThisMethod As String = "SetIndataParam"
        ' Fieff goes to eParam_FIeff_QP, a separate slot from the crack-control value, which uses
        ' eParam_FIeff_K.
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_FIeff_QP, Fieff.num, 0, 0)
        If Force.SetAndGetIndataParam Then
            Force.SetIndataParam()
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Sub GetIndataParam()
        Const ThisMethod As String = "GetIndataParam"
        ' Mirrors SetIndataParam: Fieff is read from eParam_FIeff_QP, and the forces are read only
        ' under the same switch.
        Fieff.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_FIeff_QP, 0, 0)
        If Force.SetAndGetIndataParam Then
            Force.GetIndataParam()
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Function Valid() As Boolean
        ' Only the force data decides validity, and Calc skips all work when this returns False.
        Return Force.Valid
    End Function
    '-----------------------------------------------------------------------------------
End Class
