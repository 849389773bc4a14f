''' <summary>
''' Checks serviceability stresses for each requested line and section. For both the min and max
''' force envelopes, it takes the design N and M from Force and gives them to the shared
''' clsSectionConcreteSLS, which classifies the section and computes stresses; the method then flags
''' concrete compression or steel tension above the limits. Results are saved in a private
''' clsSLSTensionBuffer keyed by line, section and envelope. Report reads only that buffer, so Calc
''' must run first with the same lines and section count. Calc leaves the section object's matt,
''' fiEff and reinforcement as they were set for the last section processed. Fieff and the force
''' settings move to and from the input-parameter store through SetIndataParam and GetIndataParam.
''' </summary>
Public Class clsSLSCrackControl
    '-----------------------------------------------------------------------------------
    Private ePathType As enumPathType
    ''' <summary>
    ''' Section calculator that Calc loads with geometry, fiEff and reinforcement before each
    ''' CrackControl call, and whose StdI or StdII results it then reads back.
    ''' </summary>
    Private DimConcreteSLS As clsSectionConcreteSLS
    ''' <summary>
    ''' Load combinations for this check. Valid and Modifierad depend on them, and Calc reads the
    ''' min/max N and M for each line and section from them.
    ''' </summary>
    Public Force As New clsSectionForce_bas(clsSectionForce_bas.enumType.SLSCrackControl)
    ''' <summary>
    ''' Holds Calc's results per line, section and envelope until Report reads them. Nothing in this
    ''' class removes entries; a repeated Calc overwrites the same keys.
    ''' </summary>
    Private SLSTensionBuffer As New clsSLSTensionBuffer()
    '-----------------------------------------------------------------------------------
    Public Fieff As New clsFlyttal(0, 2, "0.00", 1)
    '-----------------------------------------------------------------------------------
    Public Sub New(ByVal PathType As enumPathType, ByRef DimConcreteSLS As clsSectionConcreteSLS)
        ePathType = PathType
        Me.DimConcreteSLS = DimConcreteSLS
    End Sub
    '-----------------------------------------------------------------------------------
    Public Function Valid() As Boolean
        ' Only the force data decides validity. When this is False, Calc computes nothing and
        ' whatever the buffer already holds is what Report prints.
        Return Force.Valid
    End Function
    '-----------------------------------------------------------------------------------
    Public Sub Calc(ByVal Lines As List(Of Integer), ByVal CurrentNoOfSections As Integer, pAsCalcActual As clsAsActualBendingBuffer)
        If Valid() Then
            Dim mSigmacc As Single
            '
            With DimConcreteSLS
                .fiEff = Fieff.num
                Debug.Print("fiEff=" & DimConcreteSLS.fiEff & vbTab & "alpha=" & .alpha)
            End With
            '
            Dim pMatt As New typeSectionGeometry
            '
            Dim Med As Single
            Dim Ned As Single
            Dim NedMin As Single
            Dim MedMin As Single
            Dim NedMax As Single
            Dim MedMax As Single
            '
            Dim mZ As Single
            Dim mAID As Single
            Dim mIID As Single
            Dim mSigmact As Single
            Dim mSigmast As Single
            '
            Dim SLSStatus As enumSLSStatusCode
            Dim ThisStressLimitationType As clsSLSTensionBuffer.enumStressLimitation
            Dim pTensionSide As enumSectionTensionSide
            '
            Debug.Print("Line iSnitt NEd MEd matt.h matt.en .AsTop.d  .AsTop.Area  .AsBottom.d  .AsBottom.Area")
            For Each iLine As Integer In Lines
                For iSection As Integer = 0 To CurrentNoOfSections - 1
                    '
                    basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(iLine, iSection, enumEnvelope.min, pMatt)

                    ' One call fills both the min and the max N and M for this line and section;
                    ' the envelope loop below chooses between the two pairs.
                    Force.Load(iLine, iSection, NedMin, MedMin, NedMax, MedMax, Nothing)

                    Debug.Print(iLine & vbTab & iSection & vbTab & (NedMin * 1000).ToString("0") & vbTab & (MedMin * 1000).ToString("0") & vbTab & (NedMax * 1000).ToString("0") & vbTab & (MedMax * 1000).ToString("0"))
                    '
                    '
                    With DimConcreteSLS
                        ' Reinforcement is looked up by section index only, with no line index, so
                        ' every line uses the same bar data at a given section.
                        pAsCalcActual.DataAccess(iSection, .AsTop.d, .AsTop.Area, .AsBottom.d, .AsBottom.Area, "LOAD")

                        .fiEff = Fieff.num
                        '
                        For thisEnvelope As enumEnvelope = enumEnvelope.min To enumEnvelope.max

                            If thisEnvelope = enumEnvelope.min Then
                                Ned = NedMin
                                Med = MedMin
                            Else
                                Ned = NedMax
                                Med = MedMax
                            End If
                            mSigmact = 0
                            mSigmast = 0
                            mSigmacc = 0
                            mZ = 0
                            mAID = 0
                            mIID = 0
                            ' The tension side comes from the current N and M together with the
                            ' height and en of the geometry held in pMatt at this point.
                            pTensionSide = .TensionSide(Ned, Med, pMatt.h, pMatt.en)
                            ' Top tension takes the min-envelope geometry and any other side takes
                            ' the max-envelope geometry. The choice is written to .matt so that
                            ' CrackControl and the debug output use the same geometry.
                            Select Case pTensionSide
                                Case enumSectionTensionSide.eTop
                                    basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(iLine, iSection, enumEnvelope.min, pMatt)
                                Case Else
                                    basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(iLine, iSection, enumEnvelope.max, pMatt)
                            End Select
                            .matt = pMatt
                            '
                            Debug.Print(iLine & vbTab & iSection & vbTab & (Ned * 1000).ToString("0") & vbTab & (Med * 1000).ToString("0") & vbTab & (pMatt.h * 1000).ToString("0") & vbTab & (pMatt.en * 1000).ToString("0") & vbTab & (.AsTop.d * 1000).ToString("0") & vbTab & (.AsTop.Area * 1000000.0).ToString("0") & vbTab & (.AsBottom.d * 1000).ToString("0") & vbTab & (.AsBottom.Area * 1000000.0).ToString("0"))
                            SLSStatus = .CrackControl(Ned, Med, pMatt.h, pMatt.en)

                            Select Case SLSStatus
                                Case enumSLSStatusCode.I
                                    mSigmact = .StdI.Sigmact
                                    mSigmacc = .StdI.Sigmacc
                                    mSigmast = .StdI.Sigmast
                                    mZ = .StdI.ztpid
                                    mAID = .StdI.Areaid
                                    mIID = .StdI.Iyid
                                Case enumSLSStatusCode.II
                                    mSigmact = .StdII.Sigmact
                                    mSigmacc = .StdII.Sigmacc
                                    mSigmast = .StdII.Sigmast
                                    mZ = .StdII.Z
                                    mAID = .StdII.Areaid
                                    mIID = .StdII.Iyid
                            End Select
                            Debug.Print("Sigmact=" & mSigmact & vbTab & "Sigmacc=" & mSigmacc & vbTab & "Sigmast=" & mSigmast & vbTab & "Z=" & mZ & vbTab & "Areaid=" & mAID & vbTab & "IID=" & mIID)
                            '
                            ThisStressLimitationType = clsSLSTensionBuffer.enumStressLimitation.ok
                            ' Concrete compression check; compression is negative. For example,
                            ' with k1_72 = 0.6 and fck = 30 the limit is 18.
                            If -mSigmacc > (DimConcreteSLS.k1_72 * DimConcreteSLS.Concrete.fck) Then ThisStressLimitationType = clsSLSTensionBuffer.enumStressLimitation.k1_72
                            ' The steel check uses the fyk of the bar layer on the tension side.
                            ' Because it runs after the concrete check, a steel exceedance
                            ' replaces a k1_72 flag and only one limitation is stored. Example:
                            ' fyk 500 and k3_72 0.8 give a limit of 400.
                            If pTensionSide = enumSectionTensionSide.eTop Then
                                If mSigmast > (DimConcreteSLS.AsTop.fyk * DimConcreteSLS.k3_72) Then ThisStressLimitationType = clsSLSTensionBuffer.enumStressLimitation.k3_72
                            Else
                                If mSigmast > (DimConcreteSLS.AsBottom.fyk * DimConcreteSLS.k3_72) Then ThisStressLimitationType = clsSLSTensionBuffer.enumStressLimitation.k3_72
                            End If
                            ' The envelope is part of the key, so min and max results for the same
                            ' section are kept as separate entries.
                            SLSTensionBuffer.DataAccess(iLine, iSection, thisEnvelope, ThisStressLimitationType, SLSStatus, mZ, mAID, mIID, mSigmacc, mSigmact, mSigmast, "SAVE")
                        Next thisEnvelope
                    End With
                Next iSection
            Next iLine
        End If
    End Sub
    '-----------------------------------------------------------------------------------
    Public Sub Report(ByVal lines As List(Of Integer), ByVal CurrentNoOfSections As Integer)
        Const Table_ As String = "@"
        Dim HStlKls As String
        Dim KapText() As String
        Dim Kap1(0 To 4) As String
        Kap1(0) = "Stress limitations (Ec2 7.2 )................................" & Table_
        Kap1(1) = "SLS Crack control min curve.................................." & Table_
        Kap1(2) = "SLS Crack control max curve.................................." & Table_
        Kap1(3) = "Line Sect std   z    aid   iid    Sigma,cc Sigma,ct Sigma,st"
        Kap1(4) = " no   no        m     m²    m4       MPa      MPa      MPa  "

        Dim Kap2(0 To 4) As String
        Kap2(0) = "Beräkning av spänningar (Ec2 7.2 )..........................." & Table_
        Kap2(1) = "SLS Sprickkontroll minkurva......................................." & Table_
        Kap2(2) = "SLS Sprickkontroll maxkurva......................................." & Table_
        Kap2(3) = "Linj Snitt Std  z    aid   iid    Sigma,cc  Sigma,ct  Sigma,st   "
        Kap2(4) = " nr    nr       m    m²     m4      MPa       MPa       MPa     "
        '
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            KapText = Kap2
        Else
            KapText = Kap1
        End If
        '
        Dim mZ As Single
        Dim mAID As Single
        Dim mIID As Single
        Dim mSigmast As Single
        Dim mSigmacc As Single
        Dim mSigmact As Single
        '
        Dim SLSStatus As Integer
        Dim ThisStressLimitationType As clsSLSTensionBuffer.enumStressLimitation
        Dim SLSCrackControlStatus As enumSLSStatusCode
        '
        For iEnvelope As enumEnvelope = enumEnvelope.min To enumEnvelope.max
            basCyraDex.cyraDex.Doc.BeginTable(5)
            basCyraDex.cyraDex.Doc.AddRows(2)
            basCyraDex.cyraDex.Doc.AddText(KapText(0))
            If iEnvelope = enumEnvelope.min Then
                basCyraDex.cyraDex.Doc.AddRows(1)
                basCyraDex.cyraDex.Doc.AddText(KapText(1))
            Else
                basCyraDex.cyraDex.Doc.AddRows(1)
                basCyraDex.cyraDex.Doc.AddText(KapText(2))
            End If
            '
            For Each iLine As Integer In lines
                For iSection As Integer = 0 To CurrentNoOfSections - 1

                    ' Column headings are written whenever Doc.PrintHeading(1) returns True, which
                    ' can happen in the middle of a table and not only before its first row.
                    If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
                        basCyraDex.cyraDex.Doc.AddRows(1)
                        basCyraDex.cyraDex.Doc.AddText(KapText(3))
                        basCyraDex.cyraDex.Doc.AddText(KapText(4))
                    End If
                    ' The Boolean result is not checked. For a key Calc never saved, the locals
                    ' keep the previous row's values, or their defaults on the first row.
                    SLSTensionBuffer.DataAccess(iLine, iSection, iEnvelope, ThisStressLimitationType, SLSCrackControlStatus, mZ, mAID, mIID, mSigmacc, mSigmact, mSigmast, "LOAD")
                    ' The stored limitation becomes the Ec2 clause printed at the end of the row:
                    ' k1_72 gives 7.2(2), k3_72 gives 7.2(5) and ok gives a blank.
                    Select Case ThisStressLimitationType
                        Case clsSLSTensionBuffer.enumStressLimitation.k1_72
                            HStlKls = "7.2(2)"
                        Case clsSLSTensionBuffer.enumStressLimitation.k3_72
                            HStlKls = "7.2(5)"
                        Case Else
                            HStlKls = ""
                    End Select
                    Select Case SLSCrackControlStatus
                        Case enumSLSStatusCode.I
                            SLSStatus = 1
                        Case enumSLSStatusCode.II
                            SLSStatus = 2
                        Case enumSLSStatusCode.III
                            SLSStatus = 3
                        Case Else
                            SLSStatus = 9
                    End Select
                    ' Sections print 1-based. Values pair with the format codes in order, and the
                    ' 1X entry sits between the three stresses and the clause label.
                    basCyraDex.cyraDex.Doc.AddWrite(New String() {"A", "I5", "I5", "F6.2", "F7.4", "F7.4", "F9.1", "F9.1", "F9.1", "1X", "A"}, New Object() {clsLines.desc4(iLine), iSection + 1, SLSStatus, mZ, mAID, mIID, mSigmacc, mSigmact, mSigmast, HStlKls})
                Next
            Next
            basCyraDex.cyraDex.Doc.EndTable()
        Next

    End Sub
    '-----------------------------------------------------------------------------------
    Function Modifierad_SetIndataParam() As Boolean
        Const ThisMethod As String = "Modifierad_SetIndataParam"
        ' Parameters are written back only when something changed, and the returned flag tells the
        ' caller whether that write happened.
        Dim Status As Boolean = Modifierad()
        If Status Then SetIndataParam()
        Return Status
    End Function
    '-----------------------------------------------------------------------------------
    Function Modifierad() ' As Boolean
        Const ThisMethod As String = "Modifierad"
        ' Force changes count only when Force.SetAndGetIndataParam is True. VB's Or evaluates both
        ' Modifierad calls, and the function, having no declared type, returns the Boolean as an
        ' Object.
        If Force.SetAndGetIndataParam Then
            Return Fieff.Modifierad Or Force.Modifierad
        Else
            Return Fieff.Modifierad
        End If
    End Function
    '-----------------------------------------------------------------------------------
    Sub SetIndataParam()
        Const ThisMethod As String = "SetIndataParam"
        ' Fieff goes to eParam_FIeff_K with both indices 0. Force parameters follow the same
        ' SetAndGetIndataParam switch that Modifierad uses.
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_FIeff_K, Fieff.num, 0, 0)
        If Force.SetAndGetIndataParam Then Force.SetIndataParam()
    End Sub
    '-----------------------------------------------------------------------------------
    Sub GetIndataParam()
        Const ThisMethod As String = "GetIndataParam"
        ' Mirrors SetIndataParam: Fieff is read back from eParam_FIeff_K, and the forces are read
        ' only under the same switch.
        Fieff.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_FIeff_K, 0, 0)
        If Force.SetAndGetIndataParam Then Force.GetIndataParam()
    End Sub
    '-----------------------------------------------------------------------------------
End Class
