' Performs ultimate-limit-state shear design section by section and writes it to reports. Both
' Calc overloads read forces through GetDimVd, fill the shared DimConcreteULS with geometry and
' longitudinal reinforcement, run ShearDesign and save its output to the shear buffer passed in.
' The first overload takes reinforcement from the bending design; the second takes actual
' reinforcement together with per-section overrides and stirrup data. GetDimVd can replace VEd by
' its value at a support or element edge and can combine it with VpEd. Report prints section
' forces and Result prints stored results, both only for sections selected in Reportstd.
Imports System.Math
Public Class clsULSShear
    Public Force As clsSectionShearForce_bas
    Public Property RubReport As String
    Public Property RubResult As String
    Private ePathType As enumPathType
    ''' <summary>
    ''' Stored forces multiplied by this give the kN figures printed in the tables.
    ''' </summary>
    Private Const MN2kN = 1000
    ''' <summary>
    ''' 1000 ^ 2 = 1e6, the factor from m2 to mm2 applied to areas in output.
    ''' </summary>
    Private Const m22mm2 = 1000 ^ 2
    Private DimConcreteULS As clsSectionConcreteULS
    Sub New(ByVal PathType As enumPathType, ByRef DimConcreteULS As clsSectionConcreteULS)
        Force = New clsSectionShearForce_bas(clsSectionShearForce_bas.enumType.ULSShear)
        ePathType = PathType
        Me.DimConcreteULS = DimConcreteULS
    End Sub
    Public Sub clear()
        Force.Clear()
    End Sub
    ''' <summary>
    ''' Uses the longitudinal reinforcement that clsULSBending.Calc stored in AsCalc, so that method
    ''' has to run first. The buffer is cleared at the start, so afterwards it holds only this run's
    ''' lines.
    ''' </summary>
    Public Sub Calc(lines As List(Of Integer), ULSBending As clsULSBending, pShearBuffer As clsShearBuffer)
        pShearBuffer.Clear()
        Dim NEd As Single
        Dim AsTop As Single, AsBottom As Single
        Dim AsTopdCalc As Single, AsBottomdCalc As Single
        Dim VEd As Single, VpEd As Single
        Dim fx As Single
        Dim SnittMatt As typeSectionGeometry
        Dim AsvFmStatusCode As enumAsvFmStatusCode

        For Each lLinje As Integer In lines
            For lSnitt As Integer = 0 To basCyraDex.cyraDex.Construction.Geometry.path.Count(lLinje) - 1
                fx = basCyraDex.cyraDex.Construction.Geometry.path.GetScrd(lLinje, lSnitt)
                Call GetDimVd(pShearBuffer.bShearResultant, lLinje, lSnitt, VpEd, NEd, VEd)
                With ULSBending.AsCalc
                    Call .DataAccess(lLinje, lSnitt, AsTopdCalc, AsTop, AsBottomdCalc, AsBottom, "LOAD")
                End With

                With DimConcreteULS
                    ' Negative NEd selects the min-envelope geometry; zero or positive NEd selects
                    ' the max-envelope geometry.
                    If NEd < 0 Then
                        Call basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(lLinje, lSnitt, enumEnvelope.min, SnittMatt)
                    Else
                        Call basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(lLinje, lSnitt, enumEnvelope.max, SnittMatt)
                    End If

                    .matt = SnittMatt
                    .AsTop.Area = AsTop
                    ' Init runs between setting Area and d, so the depth loaded from the bending
                    ' results is the last value written before ShearDesign.
                    .AsTop.Init(SnittMatt.h)
                    .AsTop.d = AsTopdCalc
                    .AsBottom.Area = AsBottom
                    .AsBottom.Init(SnittMatt.h)
                    .AsBottom.d = AsBottomdCalc
                    ' This overload never sets the stirrup, so ShearDesign uses whatever Alpha and
                    ' TetaDeg DimConcreteULS.Stirrup already holds.
                    AsvFmStatusCode = .ShearDesign(VpEd, NEd, VEd, SnittMatt.h, SnittMatt.bw, SnittMatt.en, .Stirrup.Alpha, .Stirrup.TetaDeg)

                    Call pShearBuffer.DataAccess(lLinje, lSnitt, fx, .ShearData.d, VEd, .ShearData.Vrdc, .ShearData.Vi, .ShearData.Vrds, .Stirrup.fi, .Stirrup.Alpha, .Stirrup.TetaDeg, .Stirrup.Area, .Stirrup.SkarPerBygel, .Stirrup.space, AsvFmStatusCode, "SAVE")
                End With
            Next
        Next
    End Sub
    ''' <summary>
    ''' Designs sections 0 to CurrentNoOfSections - 1 of each listed line using actual
    ''' reinforcement, the optional Aso, Ki and Beta from ShearDimList, and stirrups from pAsShear.
    ''' It saves to both pShearBuffer and pAsShear and prints a tab-separated trace to the debug
    ''' output.
    ''' </summary>
    Public Sub Calc(lines As List(Of Integer), CurrentNoOfSections As Integer, pAsCalcActual As clsAsActualBendingBuffer, pAsShear As clsAsShear, pShearBuffer As clsShearBuffer, ShearDimList As clsShearDimList)
        Dim NEd As Single
        Dim fx As Single
        Dim VEd As Single, VpEd As Single
        Dim AsvFmStatusCode As enumAsvFmStatusCode
        Dim ShearFi As Single, std_fi As Single, teta_stg As Single, teta_min As Single, Skarvidd As Single
        Dim SnittMatt As typeSectionGeometry
        Dim ShearAlpha As Single, ShearTeta As Single, Legs As Single
        ' The stirrup settings held on entry are kept as defaults. The loop overwrites Stirrup for
        ' sections that have their own stirrup data and restores these values for sections that do
        ' not.
        With DimConcreteULS
            std_fi = .Stirrup.fi
            Skarvidd = .Stirrup.SkarPerBygel
            teta_min = .Stirrup.TetaDeg
            teta_stg = .Stirrup.Alpha
        End With

        Call pShearBuffer.Clear()
        Debug.Print("Line" & vbTab & "Section" & vbTab & "scrd" & vbTab & "d" & vbTab & "VEd" & vbTab & "Aso" & vbTab & "Vrdc" & vbTab & "Vi" & vbTab & "Vrds" & vbTab & "fi" & vbTab & "Alpha" & vbTab & "TetaDeg" & vbTab & "Area" & vbTab & "SkarPerBygel" & vbTab & "space")
        For Each lLinje As Integer In lines
            For lSnitt As Integer = 0 To CurrentNoOfSections - 1

                fx = basCyraDex.cyraDex.Construction.Geometry.path.GetScrd(lLinje, lSnitt)
                Call GetDimVd(pShearBuffer.bShearResultant, lLinje, lSnitt, VpEd, NEd, VEd)

                With DimConcreteULS
                    ' Actual reinforcement is looked up by section index only, so every line gets
                    ' the same values for a given section.
                    Call pAsCalcActual.DataAccess(lSnitt, .AsTop.d, .AsTop.Area, .AsBottom.d, .AsBottom.Area, "LOAD")
                    If NEd < 0 Then
                        Call basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(lLinje, lSnitt, enumEnvelope.min, SnittMatt)
                    Else
                        Call basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(lLinje, lSnitt, enumEnvelope.max, SnittMatt)
                    End If

                    .CalcInit()
                    ' Overrides are keyed by section index and are applied only where that key
                    ' exists.
                    If ShearDimList.AsoList.ContainsKey(lSnitt) Then
                        .ShearData.Aso = ShearDimList.AsoList(lSnitt)
                        .ShearData.AsoDefined = True
                    End If
                    If ShearDimList.KiList.ContainsKey(lSnitt) Then
                        Dim Ki As Single = ShearDimList.KiList(lSnitt)
                        ' calcVi uses AsBottom.d exactly as it was just loaded from pAsCalcActual.
                        .calcVi(Ki, NEd, .AsBottom.d)
                    End If
                    If ShearDimList.BetaList.ContainsKey(lSnitt) Then
                        .ShearData.Beta = ShearDimList.BetaList(lSnitt)
                    End If

                    ' pAsShear is queried by position fx. When it has no stirrup there, the saved
                    ' defaults are put back so that one section's stirrup does not carry over to
                    ' the next.
                    If pAsShear.Data.GetAsShearDiamBeta(fx, ShearFi, ShearAlpha, ShearTeta, Legs) Then
                        .Stirrup.fi = ShearFi
                        .Stirrup.SkarPerBygel = Legs
                        .Stirrup.TetaDeg = ShearTeta
                        .Stirrup.Alpha = ShearAlpha
                    Else
                        .Stirrup.fi = std_fi
                        .Stirrup.SkarPerBygel = Skarvidd
                        .Stirrup.TetaDeg = teta_min
                        .Stirrup.Alpha = teta_stg
                    End If

                    .Section.Matt = SnittMatt
                    .AsTop.Init(SnittMatt.h)
                    .AsBottom.Init(SnittMatt.h)
                    AsvFmStatusCode = .ShearDesign(VpEd, NEd, VEd, SnittMatt.h, SnittMatt.bw, SnittMatt.en, .Stirrup.Alpha, .Stirrup.TetaDeg)
                    Call pShearBuffer.DataAccess(lLinje, lSnitt, fx, .ShearData.d, VEd, .ShearData.Vrdc, .ShearData.Vi, .ShearData.Vrds, .Stirrup.fi, .Stirrup.Alpha, .Stirrup.TetaDeg, .Stirrup.Area, .Stirrup.SkarPerBygel, .Stirrup.space, AsvFmStatusCode, "SAVE")
                    Call pAsShear.DataAccess(lLinje, lSnitt, .ShearData.d, .ShearData.Vrdc, .Stirrup.Alpha, .Stirrup.Area, "SAVE")
                    ' Aso and stirrup area are printed in mm2 (multiplied by 1e6); the other
                    ' values are printed without conversion.
                    Debug.Print(lLinje.ToString("#0") & vbTab & lSnitt.ToString("#") & vbTab & fx.ToString("#.0") & vbTab & .ShearData.d.ToString("#.000") & vbTab & VEd.ToString("#.000") & vbTab & (.ShearData.AsoCalc * m22mm2).ToString("#") & vbTab & .ShearData.Vrdc.ToString("#.000") & vbTab & .ShearData.Vi.ToString("#.000") & vbTab & .ShearData.Vrds.ToString("#.000") & vbTab & .Stirrup.fi.ToString("#.000") & vbTab & .Stirrup.Alpha.ToString("#.0") & vbTab & .Stirrup.TetaDeg.ToString("#.0") & vbTab & (.Stirrup.Area * m22mm2).ToString("#") & vbTab & .Stirrup.SkarPerBygel.ToString("#.0") & vbTab & .Stirrup.space.ToString("#.0") & vbTab & AsvFmStatusCode.ToString())
                End With
            Next
        Next
    End Sub
    ''' <summary>
    ''' Reads each selected section back from the construction's current shear buffer and writes one
    ''' table row for it.
    ''' </summary>
    Public Sub Result(lines As List(Of Integer), CurrentNoOfSections As Integer)
        ' A local Double that hides the class constant of the same name.
        Const MN2kN As Double = 1000
        Dim fscrd As Single, fd As Single, fVEd As Single, fVRdc As Single, fVRi As Single, fVRds As Single
        Dim ffi As Single, fAlpha As Single, fTeta As Single, fAsw As Single, fLegs As Single, fSpace As Single
        Dim rubrik As String(), s As Integer, reinf As Boolean, txtWebResult As String
        Dim AsvFmStatusCode As enumAsvFmStatusCode

        rubrik = New String() {"Line Sec    VEd    d    VRd,c   VRi   VRd,s fi Alpha Teta Asw   legs  Spacing",
        "     no     kN     mm    kN     kN     kN   mm            mm2/m  pcm"}

        Dim rubs(1) As String
        rubs(0) = "Lin Sekt   VEd     d    VRd,c   VRi   VRd,s fi Alpha Teta Asw   Skär  Delning"
        rubs(1) = "je   nr     kN    mm     kN     kN     kN   mm            mm2/m  st "

        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            rubrik = rubs
        End If

        With basCyraDex.cyraDex.Doc
            .AddRows(2)
            .AddText(RubResult)
            .BeginTable(5)
        End With

        For Each lLine As Integer In lines

            For s = 0 To CurrentNoOfSections - 1
                If basCyraDex.cyraDex.Construction.Reportstd.omUtSnitt(s) Then
                    ' The two heading rows are written whenever PrintHeading(1) returns True.
                    If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
                        basCyraDex.cyraDex.Doc.AddRows(1)
                        basCyraDex.cyraDex.Doc.AddText(rubrik(0))
                        basCyraDex.cyraDex.Doc.AddText(rubrik(1))
                        reinf = False
                    End If

                    Call basCyraDex.cyraDex.Construction.CurrentReinforcment.ShearBuffer.DataAccess(lLine, s, fscrd, fd, fVEd, fVRdc, fVRi, fVRds, ffi, fAlpha, fTeta, fAsw, fLegs, fSpace, AsvFmStatusCode, "LOAD")

                    txtWebResult = Nothing
                    ' Only OK and VrdcOK leave the last column empty; LTB is marked WEB and every
                    ' other status ERR.
                    Select Case AsvFmStatusCode
                        Case enumAsvFmStatusCode.OK
                            txtWebResult = Nothing
                        Case enumAsvFmStatusCode.VrdcOK
                            txtWebResult = Nothing
                        Case enumAsvFmStatusCode.LTB
                            txtWebResult = "WEB"
                        Case Else
                            txtWebResult = "ERR"
                    End Select

                    ' Format codes pair with values in order. Forces and d go from MN and m to kN
                    ' and mm, fi goes to mm, and Asw and spacing are scaled and rounded with nint.
                    ' For example, fVEd 0.2345 prints as 234.5 and fAsw 0.000452 as 452. Section
                    ' numbers are printed 1-based.
                    basCyraDex.cyraDex.Doc.AddWrite(New String() {"A", "I3", "F8.1", "F6.0", "F7.1", "F7.1", "F7.1", "F5.1", "I3", "F6.1", "I7", "F5.1", "I6", "A"},
                                                New Object() {clsLines.desc4(lLine), s + 1, fVEd * MN2kN, fd * 1000.0, fVRdc * MN2kN, fVRi * MN2kN, fVRds * MN2kN, ffi * 1000, basMath.nint(fAlpha), fTeta, basMath.nint(CSng(fAsw * m22mm2)), fLegs, basMath.nint(CSng(fSpace * 1000.0)), txtWebResult})

                End If
            Next
        Next
        basCyraDex.cyraDex.Doc.EndTable()
    End Sub
    ''' <summary>
    ''' The reduction table is keyed by section index only, so an entry applies to that section on
    ''' every line. With bShearResultant set, VEd becomes Sqrt(VEd ^ 2 + VpEd ^ 2); for example, 0.3
    ''' and 0.4 give 0.5.
    ''' </summary>
    Public Sub GetDimVd(bShearResultant As Boolean, ByRef Line As Integer, ByRef Section As Integer, ByRef NEd As Single, ByRef MEd As Single, ByRef VEd As Single)
        Dim firstx As Single, secondx As Single, firstvEd As Single, secondVEd As Single, x_EDH As Single, VpEd As Single
        Call GetDimVdSub(Line, Section, NEd, MEd, VEd, VpEd)

        If clsForceReduction.IndexVEdRed.ContainsKey(Section) Then
            With clsForceReduction.IndexVEdRed(Section)
                Select Case .eTvarkraft
                    Case enumForceRowReduction.SupportEdge
                        'Interpolation of VEd to the support edge
                        'Read VEd at both side of .RedSection
                        Call GetDimVdxkrd(Line, .RedSection, firstvEd, VpEd, firstx)
                        ' VpEd is overwritten by each read, so the resultant later uses the value
                        ' at RedSection + 1.
                        Call GetDimVdxkrd(Line, .RedSection + 1, secondVEd, VpEd, secondx)
                        'interpolate VEd
                        If .Left Then
                            x_EDH = secondx - .UpplagsBredd.num / 2
                        Else
                            x_EDH = firstx + .UpplagsBredd.num / 2
                        End If
                        VEd = basMath.YIntp(firstx, firstvEd, secondx, secondVEd, x_EDH)
                    Case enumForceRowReduction.FE_ElementEdge
                        ' At an element edge, VEd and VpEd are taken directly from RedSection.
                        Call GetDimVdxkrd(Line, .RedSection, VEd, VpEd, x_EDH)
                End Select
            End With
        End If

        If bShearResultant Then
            VEd = Sqrt(VEd ^ 2 + VpEd ^ 2)
        End If
    End Sub
    Public Sub GetDimVdxkrd(ByRef lLinje As Integer, ByRef lSnitt As Integer, ByRef fVd As Single, ByRef fVpd As Single, ByRef scrd As Single)
        Dim lS As Integer
        Dim fTmp As Single

        ' A negative index is clamped to 0, so RedSection = -1 reads section 0. Axial force and
        ' moment both go into one discarded temporary.
        lS = Max(lSnitt, 0)
        Call GetDimVdSub(lLinje, lS, fTmp, fTmp, fVd, fVpd)
        scrd = basCyraDex.cyraDex.Construction.Geometry.path.GetScrd(lLinje, lS)
    End Sub
    Public Sub GetDimVdSub(ByRef lLinje As Integer, ByRef lSnitt As Integer, ByRef fNd As Single, ByRef fMd As Single, ByRef fVd As Single, ByRef fVpd As Single)
        ' Passes Nothing as the command, whereas Load passes the caller's command and drops VpEd.
        Call Force.Load(lLinje, lSnitt, fNd, fMd, fVd, fVpd, Nothing)
    End Sub
    Public Sub Load(ByRef lLinje As Integer, ByRef lSnitt As Integer, ByRef fNd As Single, ByRef fMd As Single, ByRef fVd As Single, ByRef szComnd As String)
        Dim fVpd As Single
        Call Force.Load(lLinje, lSnitt, fNd, fMd, fVd, fVpd, szComnd)

    End Sub
    ''' <summary>
    ''' Prints NEd, MEd and VEd multiplied by 1000 (kN, kNm) for each selected section. It uses the
    ''' forces from GetDimVdSub, so neither the edge reduction nor the resultant of GetDimVd is
    ''' applied.
    ''' </summary>
    Public Sub Report(lines As List(Of Integer), CurrentNoOfSections As Integer)
        Dim lin As Integer, s As Integer
        Const FaktMn2kN As Single = 1000
        Dim vEd As Single, MEd As Single, NEd As Single, VpEd As Single
        Dim rubrik() As String = New String() {"Line Section   NEd      MEd      VEd",
        " no    no       kN      kNm       kN"}
        Dim ru(1) As String
        ru(0) = "Linje Snitt    NEd      MEd       VEd"
        ru(1) = " nr    nr       kN      kNm       kN"
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            rubrik = ru
        End If

        With basCyraDex.cyraDex.Doc
            .AddRows(2)
            .AddText(RubReport)
            .BeginTable(5)

            For Each lLinje As Integer In lines
                lin = lLinje
                For s = 0 To CurrentNoOfSections - 1
                    If basCyraDex.cyraDex.Construction.Reportstd.omUtSnitt(s) Then
                        Call GetDimVdSub(lin, s, NEd, MEd, vEd, VpEd)
                        NEd = NEd * FaktMn2kN
                        MEd = MEd * FaktMn2kN
                        vEd = vEd * FaktMn2kN
                        If .PrintHeading(1) Then
                            .AddRows(1)
                            .AddText(rubrik(0))
                            .AddText(rubrik(1))
                        End If
                        .AddWrite(New String() {"A", "I6", "1X", "F9.1", "F9.1", "F9.1"},
                                    New Object() {clsLines.desc4(lin), s + 1, NEd, MEd, vEd})
                    End If
                Next
            Next
            .EndTable()
        End With
    End Sub
    ''' <summary>
    ''' Appends, without clearing, the position and VEd in kN of each section of line(0) only; any
    ''' other entries in line are ignored.
    ''' </summary>
    Public Sub VEdCurve(ByRef line As List(Of Integer), CurrentNoOfSections As Integer, ByRef scrd As List(Of Single), ByRef VEd_list As List(Of Single))
        Dim fNd As Single, fFi As Single, fVd As Single, fVpd As Single

        For s As Integer = 0 To CurrentNoOfSections - 1
            Call Force.Load(line(0), s, fNd, fFi, fVd, fVpd, "LOAD")
            scrd.Add(basCyraDex.cyraDex.Construction.Geometry.path.GetScrd(line(0), s))
            VEd_list.Add(fVd * MN2kN)
        Next
    End Sub
    Function Valid() As Boolean
        Valid = Force.Valid
    End Function
End Class
