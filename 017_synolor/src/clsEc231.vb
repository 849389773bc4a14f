''' <summary>
''' Designs a flat slab carried directly on columns. It keeps the X and Y strip lists, the column
''' list, the material, the loads, the rebar layers and three result stores, and it drives
''' calculation and reporting from them. Initialize fills in defaults and runs calc, and
''' CheckModifierad recalculates after an input change. calc prepares the rebar layers, checks the
''' columns and then runs StatikStrimla, which builds and solves a strip frame per calculated column
''' and direction and saves moments and reactions. CalcColumnArea then reads those results and saves
''' punching and reinforcement results. ReportResult reads all stores back by a running count of
''' calculated columns, so all three loops must walk PelarDimLista.Items in the same order with the
''' same bCalc filter.
''' </summary>
Public Class clsEc231

  Const GAMMAF As Single = 1.0

  Public BetongMaterial As New clsConcreteMaterial
  Public Graphics As New clsGraphics
  Public Load As New clsLoad
  ''' <summary>
  ''' Strip lists for the two directions; each item carries a coordinate Krd, an Id and an
  ''' eInspanning, and item positions serve as 1-based row numbers elsewhere in the class.
  ''' </summary>
  Public Xstrimlalista As New clsStrimlaLista
  Public Ystrimlalista As New clsStrimlaLista
  ''' <summary>
  ''' Columns keyed by row pair; only entries with bCalc set are calculated and reported.
  ''' </summary>
  Public PelarDimLista As New clsPelarDimLista
  Public Property Element As enumElement
  Public VaningsHojd As New clsFlyttal
  Public Dmax As New clsAlternativ
  Public OkMiljo As New clsSS137010
  Public UkMiljo As New clsSS137010

  Public NodeList As New clsNodeFile
  Public Frame As New clsFrame

  Public Plattjocklek As New clsFlyttal(0, 9.99, "####0", 0.25)
  Public Arm As clsArm

  ''' <summary>
  ''' The three result stores are reset in calc, filled with "SAVE" during calculation and read with
  ''' "LOAD" when reporting, each indexed by the count of calculated columns.
  ''' </summary>
  Public ResultatStatik As New clsResultatStatik

  Public ResultatGenomstansning As New clsResultatGenomstansning
  Public ResultatArm As New clsResultatArm
  Public Material As New clsMaterial

  ''' <summary>
  ''' Used by DIMB to size slab reinforcement from a moment; calc wires it to the current stirrup
  ''' and concrete before use.
  ''' </summary>
  Public DimConcreteULS As New clsSectionConcreteULS
  ''' <summary>
  ''' Punching calculation; calc wires it to the concrete, the two top layers and the stirrup before
  ''' CalcColumnArea calls Dim_Gen and Skjuvarm_gen.
  ''' </summary>
  Public PunchingULS As New clsConcreteULSPunching

  ''' <summary>
  ''' Chooses what report prints and which direction CalcStrimla analyses.
  ''' </summary>
  Public Property eReportType As enumReportType = enumReportType.eStd
  Public SectionDimConcrete As New clsSectionConcreteULS
  ''' <summary>
  ''' Rebar layers rebuilt on every calc from the material and slab thickness; the top layers feed
  ''' punching and support design, the bottom layers feed span design.
  ''' </summary>
  Public AsTop_x As New clsRebar
  Public AsTop_y As New clsRebar
  Public AsBottom_x As New clsRebar
  Public AsBottom_y As New clsRebar
  Public Stirrup As New clsStirrup


  Sub Initialize()
    ' Sets the defaults for a new structure. Strips must be generated before loads, because
    ' GenerateLoad takes the strip counts.
    OkMiljo.Kant = enumKant.eok
    UkMiljo.Kant = enumKant.euk

    ' Storey height gets its range, display format and a 2.8 default; GenStatikStrimla uses it as
    ' the column length in the spring stiffness.
    VaningsHojd.MinTal = 0.0
    VaningsHojd.MaxTal = 9.999
    VaningsHojd.FormatTal = "###0.0"
    VaningsHojd.num = 2.8

    ' Dmax accepts only the characters X and Y; calc reads "X" to decide which top and bottom
    ' layer gets the flange value.
    Dmax.TillatnaTecken = "XY"
    Dmax.Value = "X"


    ' Default grid of 5 X strips and 4 Y strips; ModifieradGenerate rebuilds the items from
    ' Riktning, lengd and Antal.
    Xstrimlalista.Riktning = enumStrimleRiktning.Xriktning
    Xstrimlalista.lengd.num = 20
    Xstrimlalista.Antal.num = 5
    Xstrimlalista.ModifieradGenerate()

    Ystrimlalista.Riktning = enumStrimleRiktning.Yriktning
    Ystrimlalista.lengd.num = 15
    Ystrimlalista.Antal.num = 4
    Ystrimlalista.ModifieradGenerate()

    ' Material parameters are written to the input store before loads are initialised.
    BetongMaterial.SetIndataParam()
    Load.Initiera()
    Load.Floor.Egentyngd.num = 6.0
    Load.Roof.Egentyngd.num = 6.0

    Load.SetIndataParam()
    ' Loads are generated for the strip counts just produced, so the surface load grid matches the
    ' strip grid.
    Load.GenerateLoad(Xstrimlalista.Items.Count, Ystrimlalista.Items.Count)

    ' Fills the result stores right away, so a report is possible straight after initialisation.
    calc()

  End Sub

  ''' <summary>
  ''' Returns True when any input changed, and recalculates when bCalc is True (the default) or
  ''' something changed.
  ''' </summary>
  Public Function CheckModifierad(Optional ByVal bCalc As Boolean = True) As Boolean

    Dim lModifierad As Boolean
    Dim lModifieradGeneration As Boolean

    ' VB Or does not short-circuit, so both strip lists always run ModifieradGenerate, even when
    ' the first already reports a change.
    lModifieradGeneration = Xstrimlalista.ModifieradGenerate() Or Ystrimlalista.ModifieradGenerate()

    ' Each Modifierad check is evaluated for the same reason, so every part stores its current
    ' state in the same pass.
    lModifierad = (lModifieradGeneration Or
                   BetongMaterial.Modifierad_SetIndataParam() Or
                   Xstrimlalista.Modifierad_SetIndataParam() Or
                   Ystrimlalista.Modifierad_SetIndataParam() Or
                   PelarDimLista.Modifierad_SetIndataParam() Or
                   VaningsHojd.Modifierad() Or
                   Plattjocklek.Modifierad() Or
                   Dmax.Modifierad())

    ' Load is checked after the strips are regenerated, and the Or order still makes its check run
    ' whatever lModifierad is.
    lModifierad = Load.Modifierad_SetIndataParam() Or lModifierad
    ' Surface load row limits follow the current strip counts, so a load cannot point past the
    ' last row.
    Load.YtlastList.SetLimits(Xstrimlalista.Items.Count, Ystrimlalista.Items.Count)
    Xstrimlalista.SetIndataParam()
    Ystrimlalista.SetIndataParam()

    ' Loads are regenerated when the load part asks for it or when either strip list was
    ' regenerated, keeping the load grid in step with the strips.
    If Load.omGenerateLoad Or lModifieradGeneration Then
      Load.GenerateLoad(Xstrimlalista.Items.Count, Ystrimlalista.Items.Count)
    End If

    ' Input is written back to the shared store before calc, so the calculation and the store
    ' agree.
    If bCalc Or lModifierad Then
      SetIndataparam()
      calc()
    End If

    Return lModifierad

  End Function

  ''' <summary>
  ''' Reads all input from the shared parameter store at index 0,0 and hands each part its own read;
  ''' SetIndataparam is the exact mirror.
  ''' </summary>
  Public Sub GetIndataparam()

    VaningsHojd.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_VaningsHojd, 0, 0)
    Plattjocklek.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_Plattjocklek, 0, 0)
    Dmax.Value = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_Dmax, 0, 0)

    PelarDimLista.GetIndataParam()
    Xstrimlalista.GetIndataParam()
    Ystrimlalista.GetIndataParam()
    BetongMaterial.GetIndataParam()
    Load.GetIndataParam()
    OkMiljo.GetIndataParam()
    UkMiljo.GetIndataParam()

  End Sub

  ''' <summary>
  ''' Writes the same fields in the same order that GetIndataparam reads them.
  ''' </summary>
  Public Sub SetIndataparam()

    basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_VaningsHojd, VaningsHojd.num, 0, 0)
    basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_Plattjocklek, Plattjocklek.num, 0, 0)
    basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_Dmax, Dmax.Value, 0, 0)

    PelarDimLista.SetIndataParam()
    Xstrimlalista.SetIndataParam()
    Ystrimlalista.SetIndataParam()
    BetongMaterial.SetIndataParam()
    Load.SetIndataParam()
    OkMiljo.SetIndataParam()
    UkMiljo.SetIndataParam()

  End Sub

  ''' <summary>
  ''' Number of strips in the given direction, or 0 for any other value.
  ''' </summary>
  Function StrimlaCount(ByVal e As enumStrimleRiktning)

    Select Case e
      Case enumStrimleRiktning.Xriktning
        Return Xstrimlalista.Items.Count
      Case enumStrimleRiktning.Yriktning
        Return Ystrimlalista.Items.Count
    End Select

    Return 0

  End Function

  ''' <summary>
  ''' Prepares rebar and design objects, checks the columns and runs the strip statics and then the
  ''' column design; the statics must come first because CalcColumnArea loads their results.
  ''' </summary>
  Public Function calc() As Boolean

    Dim ArmWebb As Single
    Dim Armfläns As Single

    'Armering
    With BetongMaterial
      ' With Dmax "X" the top X layer gets 0 for the web argument and the top Y layer gets the top
      ' bar diameter for the flange argument; with "Y" the two swap.
      If (Dmax.Value = "X") Then
        ArmWebb = 0.0
        Armfläns = .ArmeringOk.diam.num
      Else
        ArmWebb = .ArmeringOk.diam.num
        Armfläns = 0.0
      End If

      ' Each layer is built from side, thickness, its own bar diameter, its cover and one of the
      ' two values chosen above.
      AsTop_x.InitSlab(enumSectionSide.eTop,
                       Plattjocklek.num,
                       .ArmeringOk.diam.num,
                       .CmOk.num,
                       ArmWebb, .Dmax.num)
      AsTop_x.Desc = .ArmeringOk.Lista.text
      ' Only the top layers get fctd and tension side top; the bottom layers get tension side
      ' bottom and no fctd here.
      AsTop_x.fctd = .Betong.fctd
      AsTop_x.eSectionTension = enumSectionTensionSide.eTop
      AsTop_y.InitSlab(enumSectionSide.eTop,
                       Plattjocklek.num,
                       .ArmeringOk.diam.num,
                       .CmOk.num,
                       Armfläns, .Dmax.num)
      AsTop_y.Desc = .ArmeringOk.Lista.text
      AsTop_y.fctd = .Betong.fctd
      AsTop_y.eSectionTension = enumSectionTensionSide.eTop

      ' Same X/Y choice for the bottom layers, using the bottom bar diameter.
      If (Dmax.Value = "X") Then
        ArmWebb = 0.0
        Armfläns = .ArmeringUk.diam.num
      Else
        ArmWebb = .ArmeringUk.diam.num
        Armfläns = 0.0
      End If

      AsBottom_x.InitSlab(enumSectionSide.eBottom,
                       Plattjocklek.num,
                       .ArmeringUk.diam.num,
                       .CmUk.num,
                       ArmWebb, .Dmax.num)
      AsBottom_x.Desc = .ArmeringUk.Lista.text
      AsBottom_x.eSectionTension = enumSectionTensionSide.eBottom

      AsBottom_y.InitSlab(enumSectionSide.eBottom,
                       Plattjocklek.num,
                       .ArmeringUk.diam.num,
                       .CmUk.num,
                       Armfläns, .Dmax.num)
      AsBottom_y.Desc = .ArmeringUk.Lista.text
      AsBottom_y.eSectionTension = enumSectionTensionSide.eBottom
      ' Stirrup size comes from the ArmeringByg bar of the material.
      Stirrup.Init(.ArmeringByg.diam.num)

    End With
    ' Both design objects get the stirrup and concrete set up above; punching also gets the two
    ' top layers as its Asx and Asy.
    With DimConcreteULS
      .Stirrup = Stirrup
      .Concrete = BetongMaterial.Betong
    End With
    With PunchingULS
      .Concrete = BetongMaterial.Betong
      .Asx = AsTop_x
      .Asy = AsTop_y
      .Stirrup = Stirrup
    End With

    ' Sets the shared effective depth of clsArm from the bottom X layer.
    clsArm.d = AsBottom_x.d

    ' Results are cleared before the loop, so an early exit below leaves empty stores.
    ResultatArm.Init()
    ResultatGenomstansning.Init()
    ResultatStatik.Init()

    ' Columns whose rows lie beyond the current strip counts are switched off; a column still on
    ' with a row of zero or less stops calc with a message, before any statics run.
    For Each lPelarDimKeyPar In PelarDimLista.Items
      With lPelarDimKeyPar.Value
        If .Radx.num > Xstrimlalista.Items.Count Or .Rady.num > Ystrimlalista.Items.Count Then .bCalc = False
        If .bCalc AndAlso (.Radx.num <= 0 Or .Rady.num <= 0) Then
          MsgBox("Indatafel. du måste välja vilka pelare som skall beräknas", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Pelardäck")
          Exit Function
        End If
      End With
    Next


    ' Statics run per calculated column for thickness and storey height, and CalcColumnArea then
    ' uses what they saved.
    StatikStrimla(Xstrimlalista.Items, Ystrimlalista.Items, Plattjocklek.num, VaningsHojd.num)
    CalcColumnArea()

  End Function

  ''' <summary>
  ''' Prints the full design (eStd) or the statics of one strip (eStrimla_x / eStrimla_y).
  ''' </summary>
  Public Sub report()

    Dim lsDmax As String
    Dim lsdPlattjocklek As Single

    Select Case Me.eReportType

      Case enumReportType.eStd

        ' eStd recalculates first, so the printed results match the current input.
        Me.calc()

        basCyraDex.cyraDex.Doc.AddRub("Pelardäck enligt BH kap 6.5:34..............................")

        With basCyraDex.cyraDex.Construction
          .BetongMaterial.UtMaterial(AsTop_x, AsBottom_x)
        End With

        ' ReportInput takes Dmax and thickness ByRef, so they are kept here and written back after
        ' the call.
        lsDmax = Dmax.Value
        lsdPlattjocklek = Plattjocklek.num
        ReportInput(lsDmax, lsdPlattjocklek)
        Plattjocklek.num = lsdPlattjocklek
        Dmax.Value = lsDmax

        ReportResult()

      Case enumReportType.eStrimla_x
        ' Passes the number of members (strip count minus 1) and the strip count; with 5 X strips
        ' that gives 4 members and NBRYT 5.
        UtskriftStrimla(Xstrimlalista.Items.Count - 1, Xstrimlalista.Items.Count)

      Case enumReportType.eStrimla_y
        UtskriftStrimla(Ystrimlalista.Items.Count - 1, Ystrimlalista.Items.Count)
    End Select

  End Sub


  ''' <summary>
  ''' Returns hover text for the cursor position x,y. Objects are checked from last to first, so the
  ''' one drawn last wins where objects overlap.
  ''' </summary>
  Function MouseMove(ByVal x As Single, ByVal y As Single, ByRef drawObjects As System.Collections.Generic.List(Of clsDrawObject)) As String

    Dim lx, ly As Integer
    Dim lsRad As String = Nothing

    For i = drawObjects.Count - 1 To 0 Step -1
      ' Cursor position relative to the object's start point, as Klickad expects.
      lx = x - drawObjects.Item(i).lxstart
      ly = y - drawObjects.Item(i).lzstart

      If drawObjects.Item(i).Klickad(lx, ly) Then

        ' Ids over 100 are reduced by 100 before numbering; the label is 1-based, so Id 2 shows
        ' "3" and Id 103 shows "4".
        If drawObjects.Item(i).Id > 100 Then
          lsRad = CStr(drawObjects.Item(i).Id - 100 + 1)
        Else
          lsRad = CStr(drawObjects.Item(i).Id + 1)
        End If

        If drawObjects(i).bUpplag Then
          Return "Brytpunkt nr " + lsRad
        ElseIf drawObjects.Item(i).bGeometri Then
          ' Geometry Ids pack the column rows as X·100 + Y; Id 305 gives rows 3 and 5.
          Dim lRadx, lRady As Int16
          lRadx = drawObjects.Item(i).Id / 100
          lRady = drawObjects.Item(i).Id - lRadx * 100

          ' A column with its own entry shows its description; otherwise the text depends on
          ' whether its position is inner, edge or corner.
          If basCyraDex.cyraDex.Construction.PelarDimLista.Exists(lRadx, lRady) Then
            Dim pPelarDim As clsPelarDim = basCyraDex.cyraDex.Construction.PelarDimLista.Fetch(lRadx, lRady)
            Return pPelarDim.Beskrivning
          Else

            Select Case basCyraDex.cyraDex.Construction.PelarDimLista.GetPelarPlassering(lRadx, lRady,
                                                                                       basCyraDex.cyraDex.Construction.Xstrimlalista.Items.Count,
                                                                                       basCyraDex.cyraDex.Construction.Ystrimlalista.Items.Count)

              Case enumPelarPlacering.eInnerpelare
                Return "Standard innerpelare"

              Case enumPelarPlacering.eKantPelare
                Return "Standard kantpelare"

              Case enumPelarPlacering.eHornPelare
                Return "Standard hörnpelare"

            End Select
          End If

        ElseIf drawObjects(i).bYtLast Then
          ' Surface load Ids index YtlastList directly.
          Return "Ytlast nr " + lsRad + " " + basCyraDex.cyraDex.Construction.Load.YtlastList.Items(drawObjects.Item(i).Id).Beskrivning

        ElseIf drawObjects(i).bKlickText Then
          Return "Statik för strimlan"
        End If
      End If
    Next

    Return "Flytta markören över det du vill ändra"

  End Function

  ''' <summary>
  ''' Builds and solves the frame of one strip, picked by eReportType: an X strip lies on Y row
  ''' RadY, a Y strip on X row RadX. The column length argument is 1.0 here, not the storey height.
  ''' </summary>
  Public Sub CalcStrimla(ByRef RadX As Integer, ByRef RadY As Integer)

    Dim STOD(2) As Integer
    Dim LJ, LK As Single
    Dim eStrimleRiktning As enumStrimleRiktning

    STOD(1) = Xstrimlalista.Items.Count
    STOD(2) = Ystrimlalista.Items.Count

    Select Case eReportType
      Case enumReportType.eStrimla_x
        eStrimleRiktning = enumStrimleRiktning.Xriktning
        STRLBW(eStrimleRiktning, RadX, RadY, LJ, LK)
        GenStatikStrimla(0, basCyraDex.cyraDex.Construction.Xstrimlalista.Items, RadY, Plattjocklek.num, LJ, LK, 1.0)
      Case enumReportType.eStrimla_y
        eStrimleRiktning = enumStrimleRiktning.Yriktning
        STRLBW(eStrimleRiktning, RadX, RadY, LJ, LK)
        GenStatikStrimla(1, basCyraDex.cyraDex.Construction.Ystrimlalista.Items, RadX, Plattjocklek.num, LJ, LK, 1.0)
    End Select

  End Sub

  ''' <summary>
  ''' Prints the strip statics: material, the three load types, forces and combinations, and then
  ''' member results for load combination 1 only (NLKB = 1).
  ''' </summary>
  Public Sub UtskriftStrimla(ByRef lNStang As Integer, ByRef lNBryt As Integer)

    Dim NLKB As Integer

    NLKB = 1

    basCyraDex.cyraDex.Doc.AddRub("Pelardäck statik strimla")

    clsMaterial.MaterialReport(False)
    basCyraDex.cyraDex.Doc.AddRows(1)

    Dim llLastBase As New System.Collections.Generic.List(Of Integer)({clsLoadType.enumStandard.eDeadweight, clsLoadType.enumStandard.eInstallations, clsLoadType.enumStandard.eFloorLoad})
    clsLoadType_Base.Report(llLastBase)
    basCyraDex.cyraDex.Doc.AddRows(2)

    basCyraDex.cyraDex.Construction.Load.ForceList.Report()
    basCyraDex.cyraDex.Construction.Load.Comblist.Report()

    RESSTA(lNStang, lNBryt, NLKB)

  End Sub

  ''' <summary>
  ''' Prints section forces per member and load combination. PLKB maps print row 1..4 to a MPART
  ''' column (3, 4, 2, 1), and MBET gives each row its label.
  ''' </summary>
  Public Sub RESSTA(ByRef NSTANG As Integer, ByRef NBRYT As Integer, ByRef NLKB As Integer)

    Dim lMFALT As Integer
    Dim PLKB() As Integer = {0, 3, 4, 2, 1}
    Dim lPart, lDim As Integer
    Dim MPART(6, 4) As Single
    Dim lMf, lMfp, lMa, lMmn, lMr As Single
    Dim MBET() As String = {"     ", "minMv", "minMh", "maxMf", "minMf"}
    Dim Berakna As Boolean
    Dim fri As Boolean
    Dim MrKbe() As String = {"Redovisning för stång nummer............................... -- ",
                             "Lkb Typ    Mv      Vv      Mf    Xmf     Vh      Mh   Nedb. Rotation",
                             "nr         kNm     kN      kNm    m      kN      kNm    mm   %% "}

    ' One table per member, headed with its number.
    For lElement As Integer = 1 To NSTANG

      basCyraDex.cyraDex.Doc.AddRows(2)
      basCyraDex.cyraDex.Doc.AddWrite({"A", "T61", "I2"}, New Object() {MrKbe(0), lElement})

      basCyraDex.cyraDex.Doc.BeginTable(5)

      'Stampa moment neue Kapselung
      For llc As Integer = 1 To NLKB

        If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
          basCyraDex.cyraDex.Doc.AddRows(1)
          basCyraDex.cyraDex.Doc.AddText(MrKbe(1))
          basCyraDex.cyraDex.Doc.AddText(MrKbe(2))
        End If

        ' Only active combinations are printed; one with free rotation gets four rows, the others
        ' one.
        If clsLoadCombFile.OMLKB(llc) Then

          'Finns det fri vridning ?
          fri = clsLoadCombFile.OMLKBFRI(llc)

          If fri Then

            lDim = 4

          Else
            lDim = 1
          End If

          ' MPART rows follow the printed header: row 3 left moment, row 2 left shear, row 5 right
          ' shear, row 6 right moment.
          Frame.SectionForces.MOMEXT(True, lElement, llc, MPART, 4, 6)

          For lLt As Integer = 1 To lDim

            lPart = PLKB(lLt)

            ' Rows 3 and 4 (span max and min) are skipped for members at or beyond NBRYT.
            If lElement >= NBRYT And (lLt = 3 Or lLt = 4) Then Continue For

            ' Span rows and single-row combinations get a span moment and its position from MFALT,
            ' using the end moment and shear of the chosen column.
            If lLt = 3 Or lLt = 4 Or lDim = 1 Then

              Frame.SectionForces.MFALT(lElement, lMFALT, lLt = 3, llc, 0, MPART(2, lPart), MPART(3, lPart), Berakna, lMf, lMfp)

              ' A span row prints only when MFALT sets Berakna, but a single-row combination
              ' always prints.
              If Berakna Or lDim = 1 Then

                Frame.SectionForces.CalcMaxStangDef(lElement, llc, lMa, lMmn, lMr)

                ' Deflection is multiplied by 1000 to match the mm column, and the two ratios by
                ' 100 for the percent columns.
                basCyraDex.cyraDex.Doc.AddWrite({"I1", "1X", "A", "F8.1", "F8.1", "F8.1", "F6.2", "F8.1", "F8.1", "F6.1", "F5.1", "F5.1"},
                                              New Object() {llc,
                                              MBET(lLt),
                                              MPART(3, lPart), MPART(2, lPart),
                                              lMf, lMfp,
                                              MPART(5, lPart), MPART(6, lPart),
                                              lMa * 1000.0, lMmn * 100.0, lMr * 100.0})

              End If
            Else  'if lLt = 3 or lLt = 4 or lDim = 1

              ' Support-only rows leave 14 blanks where span moment and position would be.
              basCyraDex.cyraDex.Doc.AddWrite({"I1", "1X", "A", "F8.1", "F8.1", "14X", "F8.1", "F8.1"},
                                            New Object() {llc, MBET(lLt), MPART(3, lPart), MPART(2, lPart), MPART(5, lPart), MPART(6, lPart)})
            End If

          Next lLt

        End If   'omlkb

      Next llc
      basCyraDex.cyraDex.Doc.EndTable()
    Next lElement

  End Sub


#Region "StrimlaDim"

  ''' <summary>
  ''' For each calculated column: reads the strip statics, sets up the punching geometry by column
  ''' position, runs punching and then designs support and span reinforcement per direction. ll must
  ''' count columns exactly like StatikStrimla so each index refers to the same column.
  ''' </summary>
  Public Sub CalcColumnArea()

    Dim ll As Integer = 0

    For Each lPelarDimKeyPar In PelarDimLista.Items
      With lPelarDimKeyPar.Value
        If .bCalc Then
          ll = ll + 1

          Dim lpx, lMx, lBwx, lqdlx, lX0Vx, lX0Hx, lVx, lMfVx, lqdx1, lMfHx, lqdx2 As Single
          Dim lpy, lMy, lBwy, lqdly, lX0Vy, lX0Hy, lVy, lMfVy, lqdy1, lMfHy, lqdy2 As Single
          Dim lqdx, lqdy, lNu, lSmin As Single
          Dim lAlfa, lBx, lBy, lKantHx, lKantHy, lSskjuvX, lSskjuvY As Single
          Dim lC, lXo, lAsx, lAsy As Single
          Dim lxa, lya, lxb, lyb, lxv, lxh, lyv, lyh, lxc, lyc As Single
          Dim lSkjuvArm1, lSkjuvArm, lSkjuv As Single

          With basCyraDex.cyraDex.Construction.ResultatStatik
            .DataAccess(ll, enumStrimleRiktning.Xriktning, lpx, lMx, lBwx, lqdlx, lX0Vx, lX0Hx, lVx, lMfVx, lqdx1, lMfHx, lqdx2, "LOAD")
            .DataAccess(ll, enumStrimleRiktning.Yriktning, lpy, lMy, lBwy, lqdly, lX0Vy, lX0Hy, lVy, lMfVy, lqdy1, lMfHy, lqdy2, "LOAD")
          End With


          ' Widths cross over: the X strip's width is the sum of the two half-spans saved for Y,
          ' and the other way round.
          lqdx = lqdy1 + lqdy2
          lqdy = lqdx1 + lqdx2
          ' Column load is the mean of the two directions' reactions times widths; with lpx 100,
          ' width 5, lpy 120, width 4 it is (500 + 480) / 2 = 490.
          lNu = (lpx * lqdx + lpy * lqdy) / 2.0
          ' Shears are scaled from per-width to whole-strip values in the same way.
          lVx = lVx * lqdx
          lVy = lVy * lqdy

          ' Combined depth of the two top layers; depths 0.20 and 0.18 give about 0.269.
          lSmin = Math.Sqrt(AsTop_x.d ^ 2 + AsTop_y.d ^ 2)

          ' Design widths and shear factors depend on position. An inner column adds 6·lSmin to
          ' the column side, so By 0.4 with lSmin 0.269 gives lBx about 2.01. lBx is built from By
          ' and lBy from Bx.
          Select Case .ePlass
            Case enumPelarPlacering.eInnerpelare
              lAlfa = 1.0
              lBx = .By.num + 6.0 * lSmin
              lBy = .Bx.num + 6.0 * lSmin
              lSskjuvX = 2.0
              lSskjuvY = 2.0

            ' An edge column gets its free-edge distances from KNTAVS; the side along the edge
            ' adds 3·lSmin, the other side adds both column sides plus the edge distance, and the
            ' shear factor drops to 1 in one direction.
            Case enumPelarPlacering.eKantPelare
              KNTAVS(.Radx.num, .Rady.num, .Bx.num, .By.num, lKantHx, lKantHy)
              If .eKant = enumKantPelarPlacering.eXkant Then
                lAlfa = 1.4
                lBx = .By.num + 3.0 * lSmin
                lBy = .Bx.num + .By.num + lKantHy
                lSskjuvX = 2.0
                lSskjuvY = 1.0
              Else
                lAlfa = 1 / 1.4
                lBx = .By.num + .Bx.num + lKantHx
                lBy = .Bx.num + 3.0 * lSmin
                lSskjuvX = 1.0
                lSskjuvY = 2.0
              End If

            ' A corner column adds half the other side to each side, and both shear factors are 1.
            Case enumPelarPlacering.eHornPelare
              KNTAVS(.Radx.num, .Rady.num, .Bx.num, .By.num, lKantHx, lKantHy)
              lBx = .Bx.num + .By.num / 2.0
              lBy = .By.num + .Bx.num / 2.0
              lSskjuvX = 1.0
              lSskjuvY = 1.0
              lAlfa = 1.0
          End Select

          ' Forces go in divided by 1000; lC, lXo and the punching coordinates come back and are
          ' used below.
          basCyraDex.cyraDex.Construction.PunchingULS.Dim_Gen(90.0,
                              lNu / 1000.0,
                              lVx / 1000.0,
                              lVy / 1000.0,
                              0.0,
                              .Typ.Value,
                              .Plass.Value,
                              .Kant.Value,
                              .Bx.num,
                              .By.num,
                              lKantHx,
                              lKantHy,
                              .Du.num,
                              AsTop_x.d,
                              AsTop_y.d,
                              lC,
                              lXo,
                              lSmin,
                              lxa,
                              lya,
                              lxb,
                              lyb,
                              lxv,
                              lxh,
                              lyv,
                              lyh,
                              lxc,
                              lyc)

          ' Punching reinforcement per direction is the returned value times that direction's top
          ' depth.
          lAsx = lC * AsTop_x.d
          lAsy = lXo * AsTop_y.d

          ' DIMB arguments in order are the strip width, the design width lBx, the column side Bx,
          ' the column load as VD, the support moment, the two span moments, the punching area and
          ' the shear factor.
          DIMB(ll, .Plass.Value, enumStrimleRiktning.Xriktning, lqdx, lBx, .Bx.num,
               lX0Vx,
               lX0Hx,
               AsTop_x,
               AsBottom_x,
               lNu,
               lMx,
               lMfVx, lMfHx,
               lAsx,
               lSskjuvX)

          DIMB(ll, .Plass.Value, enumStrimleRiktning.Yriktning, lqdy, lBy, .By.num,
               lX0Vy,
               lX0Hy,
               AsTop_y,
               AsBottom_y,
               lNu,
               lMy,
               lMfVy, lMfHy,
               lAsy,
               lSskjuvY)

          ' Shear reinforcement is sized with the stirrup bar area π·fi²/4.
          basCyraDex.cyraDex.Construction.PunchingULS.Skjuvarm_gen(.Plass.Value, .Kant.Value, .Bx.num, .By.num, Math.PI * Stirrup.fi ^ 2 / 4, lxh, lxv, lSkjuvArm1, lSkjuvArm, lSkjuv)

          ' Saved with the geometric mean of the two top depths.
          basCyraDex.cyraDex.Construction.ResultatGenomstansning.DataAccess(ll, lNu,
                                            Math.Sqrt(Me.AsTop_x.d * AsTop_y.d),
                                            lBx, lBy, lqdx, lqdy, lAsx, lAsy,
                                            lSkjuvArm, lSkjuv,
                                            "SAVE")

        End If
      End With
    Next

  End Sub

#End Region

#Region "Strimla Utskrift"
  ''' <summary>
  ''' Returns the span on each side of a support row: 0 to the left of the first and to the right of
  ''' the last. With coordinates 0, 6, 12, row 1 gives 0 and 6 and row 2 gives 6 and 6.
  ''' </summary>
  Sub SPANV(ByRef eStrimleRiktning As enumStrimleRiktning, ByRef STOD As Integer, ByRef LJ As Single, ByRef LK As Single)

    'beräknar närmaste spännvidder

    If STOD = 1 Then
      LJ = 0.0
      LK = ElementLength(eStrimleRiktning, STOD)
    ElseIf STOD = StrimlaCount(eStrimleRiktning) Then
      LJ = ElementLength(eStrimleRiktning, STOD - 1)
      LK = 0.0
    Else
      LJ = ElementLength(eStrimleRiktning, STOD - 1)
      LK = ElementLength(eStrimleRiktning, STOD)
    End If

  End Sub

  ''' <summary>
  ''' Reinforcement per width for the strip outside the concentrated band C. Only when the band
  ''' needs more than ASBOK is the total ASBOK·BWSTR spread over the rest, and it is never negative.
  ''' </summary>
  Function SidoArmering(ByRef ASBOK As Single,
                        ByRef BWSTR As Single,
                        ByRef ASG As Single,
                        ByRef C As Single) As Single
    Dim RESULT As Single
    If ASG > ASBOK Then
      ' A remaining width under 0.4 gets no side reinforcement.
      If BWSTR - C < 0.4 Then
        RESULT = 0
      Else
        ' With ASBOK 0.0005, BWSTR 5, ASG 0.0008 and C 2: (0.0025 − 0.0016) / 3 = 0.0003.
        RESULT = Math.Max((ASBOK * BWSTR - ASG * C) / (BWSTR - C), 0)
        If RESULT < 0.00001 Then RESULT = 0
      End If

    Else
      RESULT = ASBOK
    End If
    Return RESULT
  End Function

  ''' <summary>
  ''' Designs one column in one direction and saves bottom, support, simple support and side
  ''' reinforcement, spread width, anchorage and length to ResultatArm. The AsTop and AsBottom
  ''' layers are reused for several CalcAsSlab calls, so each Area is read straight after its call.
  ''' </summary>
  Sub DIMB(ByRef PELNR As Integer,
           ByRef PPLASS As String,
           ByRef Riktning As enumStrimleRiktning,
           ByRef BWSTR As Single,
           ByRef C As Single,
           ByRef B As Single,
           ByRef X0V As Single,
           ByRef X0H As Single,
           ByRef AsTop As clsRebar,
           ByRef AsBottom As clsRebar,
           ByRef VD As Single,
           ByRef MS As Single,
           ByRef MFV As Single,
           ByRef MFH As Single,
           ByRef ASG As Single,
           ByRef KAL As Single)

    'beräknar betongtvärsnitt
    'beräknar fördelad anslutningsarmering
    'beräknar armering av fritt upplag


    Dim Mx As Single
    Dim Asx As Single
    Dim ASTX As Single
    Dim ASTBOK As Single
    Dim ASTSID As Single
    Dim FILUK As Single
    Dim SIDA As Single
    Dim X0T As Single
    Dim MS2 As Single

    Dim LResult As Boolean

    'beräkna bärande armering
    LResult = DimConcreteULS.CalcAsSlab(MFV * 0.001, 1, AsBottom)
    ' Asx gets the area for MFV and Mx the area for MFH; moments are multiplied by 0.001 before
    ' sizing.
    Asx = AsBottom.Area
    LResult = DimConcreteULS.CalcAsSlab(MFH * 0.001, 1, AsBottom)
    Mx = AsBottom.Area

    'Fritt upplag
    If PPLASS = "I" Then
      ' Inner columns ("I") get simple-support reinforcement from (0.15 − 3B/(16C))·VD; with B 0.4
      ' and C 2.0 that is 0.1125·VD.
      MS2 = (0.15 - 3 * B / 16 / C) * VD
      LResult = DimConcreteULS.CalcAsSlab(MS2 * 0.001, 1, AsTop)
      ASTX = AsTop.Area
    Else
      ASTX = 0.0
    End If


    ' Support moment is sized by absolute value, so a negative moment gives the same area.
    LResult = DimConcreteULS.CalcAsSlab(Math.Abs(MS * 0.001), 1, AsTop)
    ASTBOK = AsTop.Area
    ' Corner columns ("H") get no side reinforcement; otherwise the band holds the larger of
    ' punching and simple-support need.
    If PPLASS = "H" Then
      ASTSID = 0
    Else
      ASTSID = SidoArmering(ASTBOK, BWSTR, Math.Max(ASG, ASTX), C)
    End If

    ' Bar anchorage length at fyd; the spread width is the band plus that length on both sides.
    FILUK = AsTop.lb(AsTop.fyd)
    SIDA = C + FILUK * 2

    ' Length from both zero-moment distances plus KAL·1.2·d.
    X0T = X0V + X0H + KAL * 1.2 * AsTop.d
    ResultatArm.DataAccess(PELNR,
                            Riktning,
                            Asx,
                            Mx,
                            ASTBOK,
                            ASTX,
                            ASTSID,
                            SIDA,
                            X0T,
                            FILUK,
                            "SAVE")

  End Sub
  ''' <summary>
  ''' Free-edge distances of a column in the second or second-to-last row. A column in an outer row
  ''' gets 0 in both directions, and other rows leave KX and KY as passed in.
  ''' </summary>
  Sub KNTAVS(ByRef RADX As Integer,
             ByRef RADY As Integer,
             ByRef BX As Single,
             ByRef BY As Single,
             ByRef KX As Single,
             ByRef KY As Single)

    Dim YFLAG, XFLAG As Boolean
    Dim RADXS, RADYS As Integer

    YFLAG = (RADY = 1) Or (RADY = (StrimlaCount(enumStrimleRiktning.Yriktning)))
    XFLAG = (RADX = 1) Or (RADX = (StrimlaCount(enumStrimleRiktning.Xriktning)))

    If YFLAG Or XFLAG Then
      KX = 0
      KY = 0
      Exit Sub
    Else
      XFLAG = (RADX = 2) Or (RADX = (StrimlaCount(enumStrimleRiktning.Xriktning) - 1))
      YFLAG = (RADY = 2) Or (RADY = (StrimlaCount(enumStrimleRiktning.Yriktning) - 1))
    End If

    ' Row 2 measures to span 1 and every other row to the last span; with X coordinates 0, 1, 7
    ' and row 2, KX = 1 − Bx/2.
    If RADX = 2 Then
      RADXS = 1
    Else
      RADXS = StrimlaCount(enumStrimleRiktning.Xriktning) - 1
    End If

    If RADY = 2 Then
      RADYS = 1
    Else
      RADYS = StrimlaCount(enumStrimleRiktning.Yriktning) - 1
    End If

    If YFLAG And XFLAG Then
      KX = ElementLength(enumStrimleRiktning.Xriktning, RADXS) - BX / 2
      KY = ElementLength(enumStrimleRiktning.Yriktning, RADYS) - BY / 2

    ElseIf YFLAG Then
      KY = ElementLength(enumStrimleRiktning.Yriktning, RADYS) - BY / 2

    ElseIf XFLAG Then
      KX = ElementLength(enumStrimleRiktning.Xriktning, RADXS) - BX / 2
    End If

  End Sub

  ''' <summary>
  ''' Prints the input: main direction DMAX, thickness T in mm, the strip table, surface loads,
  ''' standard columns and the calculated columns.
  ''' </summary>
  Sub ReportInput(ByRef DMAX As String, ByRef T As Single)

    Dim lsText() As String = {"Systemdata@",                                                       'RUB
                              "Huvudarmeringsriktning.........................X/Y          ",      '1
                              "Plattjocklek...................................... ----  mm   ",   '2
                              "Partialkoefficient................................ -.--      "}   '3

    basCyraDex.cyraDex.Doc.AddRows(2)
    basCyraDex.cyraDex.Doc.AddText(lsText(0))                            '0
    basCyraDex.cyraDex.Doc.AddRows(1)
    basCyraDex.cyraDex.Doc.AddWrite({"A", "T52", "A"}, New Object() {lsText(1), DMAX})              '1
    basCyraDex.cyraDex.Doc.AddWrite({"A", "T52", "F4.0"}, New Object() {lsText(2), T * 1000.0})     '2

    Dim lstext2() As String = {"Strimlor@",
                               "Pelarrad-X  Upplag  X-koord  Pelar   Pelarrad-Y  Upplag  Y-koord   Pelar",
                               "   nr        typ       m     grupp      nr        typ       m      grupp"}

    Dim ll As Integer = 0

    basCyraDex.cyraDex.Doc.BeginTable(5)


    Dim lxStrimla As clsStrimla
    Dim lyStrimla As clsStrimla


    ' X and Y strips print side by side; the shorter list leaves its half blank, and the loop ends
    ' on the first row where both are exhausted.
    Do
      If ll < basCyraDex.cyraDex.Construction.Xstrimlalista.Items.Count Then
        lxStrimla = basCyraDex.cyraDex.Construction.Xstrimlalista.Items.Item(ll)
      Else
        lxStrimla = Nothing
      End If

      If ll < basCyraDex.cyraDex.Construction.Ystrimlalista.Items.Count Then
        lyStrimla = basCyraDex.cyraDex.Construction.Ystrimlalista.Items.Item(ll)
      Else
        lyStrimla = Nothing
      End If

      If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
        basCyraDex.cyraDex.Doc.AddRows(2)           '0
        basCyraDex.cyraDex.Doc.AddText(lstext2(0))
        basCyraDex.cyraDex.Doc.AddRows(1)
        basCyraDex.cyraDex.Doc.AddText(lstext2(1))
        basCyraDex.cyraDex.Doc.AddText(lstext2(2))
      End If
      If Not IsNothing(lxStrimla) And Not IsNothing(lyStrimla) Then
        basCyraDex.cyraDex.Doc.AddWrite({"T4", "I2", "T15", "A", "T22", "F5.2", "T31", "A", "T41", "I2", "T52", "A", "T59", "F5.2", "T69", "A"},
            New Object() {ll + 1, lxStrimla.Id, lxStrimla.Krd.num, clsPelarDimLista.DescDefaultPelare(lxStrimla.eStdPelare),
            ll + 1, lyStrimla.Id, lyStrimla.Krd.num, clsPelarDimLista.DescDefaultPelare(lyStrimla.eStdPelare)})
      ElseIf Not IsNothing(lxStrimla) Then
        basCyraDex.cyraDex.Doc.AddWrite({"T4", "I2", "T15", "A", "T22", "F5.2", "T31", "A"},
            New Object() {ll + 1, lxStrimla.Id, lxStrimla.Krd.num, clsPelarDimLista.DescDefaultPelare(lxStrimla.eStdPelare)})
      ElseIf Not IsNothing(lyStrimla) Then
        basCyraDex.cyraDex.Doc.AddWrite({"T41", "I2", "T52", "A", "T59", "F5.2", "T69", "A"},
            New Object() {ll + 1, lyStrimla.Id, lyStrimla.Krd.num, clsPelarDimLista.DescDefaultPelare(lyStrimla.eStdPelare)})
      End If
      ll += 1
    Loop Until IsNothing(lxStrimla) And IsNothing(lyStrimla)

    basCyraDex.cyraDex.Doc.EndTable()

    Dim lstext5() As String = {"Dimensionerande ytlaster@",
                               "Från...   Till...     Laster kN/m2.........",
                               " x    y    x    y          g   qbunden   qfri "}

    ll = 0

    basCyraDex.cyraDex.Doc.BeginTable(5)

    ' One row per surface load: its row range, then Gk, Qkb and Qkf.
    For Each YtLast In basCyraDex.cyraDex.Construction.Load.YtlastList.Items

      If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
        basCyraDex.cyraDex.Doc.AddRows(2)           '0
        basCyraDex.cyraDex.Doc.AddText(lstext5(0))
        basCyraDex.cyraDex.Doc.AddRows(1)
        basCyraDex.cyraDex.Doc.AddText(lstext5(1))
        basCyraDex.cyraDex.Doc.AddText(lstext5(2))
      End If

      basCyraDex.cyraDex.Doc.AddWrite({"I3", "I5", "I5", "I5", "T22", "F8.2", "F8.2", "F8.2"}, New Object() {YtLast.Radx1.num, YtLast.Rady1.num, YtLast.Radx2.num, YtLast.Rady2.num, YtLast.Gk.num, YtLast.Qkb.num, YtLast.Qkf.num})

    Next

    basCyraDex.cyraDex.Doc.EndTable()

    Dim lstext9() As String = {"Linje laster@",
                                "Riktning   Koord   Laster kN............",
                                "  x/y        m       Gk     Qkb     Qkf "}

    ll = 0

    Dim lstext6() As String
    lstext6 = {"Standard pelare@",
               "Pelare   Typ    Bx     By     Längd   Inspänning",
               "grupp    C/R    mm     mm       m       1/2/3  "}

    ll = 0
    basCyraDex.cyraDex.Doc.BeginTable(5)

    Dim lPelarDim As clsPelarDim

    ' One row per standard column from inner to corner; the length shown is the storey height, and
    ' restraint is printed as 1.
    For eDefaultPelare As enumStdPelare = enumStdPelare.eStdInnerpelare To enumStdPelare.eStdHornPelare

      ll = ll + 1

      lPelarDim = basCyraDex.cyraDex.Construction.PelarDimLista.GetDefaultPelare(eDefaultPelare)

      If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
        basCyraDex.cyraDex.Doc.AddRows(2)         '0
        basCyraDex.cyraDex.Doc.AddText(lstext6(0))
        basCyraDex.cyraDex.Doc.AddRows(1)
        basCyraDex.cyraDex.Doc.AddText(lstext6(1))
        basCyraDex.cyraDex.Doc.AddText(lstext6(2))
      End If
      basCyraDex.cyraDex.Doc.AddWrite({"T2", "A", "T11", "A", "T16", "I4", "T23", "I4", "T31", "F5.2", "T43", "I1"},
                                    New Object() {clsPelarDimLista.DescDefaultPelare(eDefaultPelare),
                                    lPelarDim.Typ.Value,
                                    lPelarDim.Bx.nummm,
                                    lPelarDim.By.nummm,
                                    basCyraDex.cyraDex.Construction.VaningsHojd.num,
                                    1})
    Next

    basCyraDex.cyraDex.Doc.EndTable()

    Dim lstext8() As String = {"Dimensionering@",
                                "Pelar Skärning Skjuvarm.  Typ  Bx   By   Plattj. du  Placering Kant",
                                " nr     x   y   B/S/N/I   C/R  mm   mm     mm    mm    I/K/H    X/Y"}

    ll = 0
    basCyraDex.cyraDex.Doc.BeginTable(5)

    ' ll counts every column, so the printed number is the position in the list even when a column
    ' is skipped.
    For Each pelarDimKeyPar As Generic.KeyValuePair(Of Integer, clsPelarDim) In basCyraDex.cyraDex.Construction.PelarDimLista.Items

      ll = ll + 1
      If basCyraDex.cyraDex.Doc.PrintHeading(1) Then
        basCyraDex.cyraDex.Doc.AddRows(2)            '0
        basCyraDex.cyraDex.Doc.AddText(lstext8(0))
        basCyraDex.cyraDex.Doc.AddRows(1)
        basCyraDex.cyraDex.Doc.AddText(lstext8(1))
        basCyraDex.cyraDex.Doc.AddText(lstext8(2))
      End If

      With pelarDimKeyPar.Value
        If .bCalc Then

          basCyraDex.cyraDex.Doc.AddWrite({"T2", "I2", "T7", "I2", "T12", "I2", "T20", "A", "T28", "A", "T31", "I4", "T36", "I4", "T43", "I4", "T49", "I4", "T58", "A", "T65", "A"},
                                        New Object() {ll, .Radx.num, .Rady.num, .cSkjuv, .Typ.Value, .Bx.nummm, .By.nummm, .Plattjocklek.nummm, .Du.nummm, .Plass.Value, .Kant.Value})
        End If
      End With
    Next

    basCyraDex.cyraDex.Doc.EndTable()

  End Sub

  ''' <summary>
  ''' Prints one page per calculated column with its reinforcement sketch for X and then Y. ll
  ''' indexes the result stores, and lTot is the list position shown to the reader.
  ''' </summary>
  Public Sub ReportResult()

    Dim ll As Integer
    Dim lParameterStr As String = Nothing
    Dim lTot As Integer
    Dim lBX, lBY As Single
    Dim lVd, lKss, lCx, lCy, lqdx, lqdy, lAsx, lAsy As Single
    Dim lAsBuk(2) As Single
    Dim lAsBok, lAsTx, lAsSid As Single
    Dim lLok(2) As Single
    Dim lLbok, lSpanJ, lSpanK, lSpan As Single
    Dim lStatVd, lMs, lX0a, lX0b, lX0c, lX0d, lMip As Single
    Dim lMf(2) As Single
    Dim lXf(2) As Single
    Dim lDum As Single
    Dim lParamText As String
    Dim Antalskarx As Single
    Dim Antalskary As Single

    Dim lParamPelare As String = "Redovisning stansområde inkl fält avser pelare nummer "

    ll = 0
    lTot = 0

    For Each pelarDimKeyPar As Generic.KeyValuePair(Of Integer, clsPelarDim) In basCyraDex.cyraDex.Construction.PelarDimLista.Items

      With pelarDimKeyPar.Value
        lTot = lTot + 1

        If .bCalc Then
          ll = ll + 1

          Dim lRadx, lRady As Integer
          ' Row pair recovered from the dictionary key, printed next to the list number.
          clsPelarDimLista.GetRadxRady(pelarDimKeyPar.Key, lRadx, lRady)

          lParameterStr = lTot.ToString("0")
          lParamText = lParamPelare + lParameterStr + " (" + lRadx.ToString("0") + "/" + lRady.ToString("0") + ")"
          basCyraDex.cyraDex.Doc.MakeNewPage()
          basCyraDex.cyraDex.Doc.AddRub(lParamText)

          '' påbörja krafter och moment
          With basCyraDex.cyraDex.Construction.ResultatGenomstansning
            .DataAccess(ll, lVd, lKss, lCx, lCy, lqdx, lqdy, lAsx, lAsy, Antalskarx, Antalskary, "LOAD")
          End With

          ' Total span at the column is the sum of the spans on both sides.
          SPANV(enumStrimleRiktning.Xriktning, .Radx.num, lSpanJ, lSpanK)
          lSpan = lSpanJ + lSpanK

          With basCyraDex.cyraDex.Construction.ResultatArm
            ' The two anchorage lengths come back in reverse order: lLok(2) first, then lLok(1).
            .DataAccess(ll, enumStrimleRiktning.Xriktning, lAsBuk(1), lAsBuk(2),
                        lAsBok, lAsTx, lAsSid, lLok(2), lLok(1),
                        lLbok, "LOAD")
          End With

          With basCyraDex.cyraDex.Construction.ResultatStatik
            ' A second read in the other direction replaces lXf with that direction's span moment
            ' positions; the other values it returns go into lDum.
            .DataAccess(ll, enumStrimleRiktning.Xriktning, lStatVd, lMs, lX0a, lX0b, lX0c, lX0d, lMip, lMf(1), lXf(1), lMf(2), lXf(2), "LOAD")
            .DataAccess(ll, enumStrimleRiktning.Yriktning, lDum, lDum, lDum, lDum, lDum, lDum, lDum, lDum, lXf(1), lDum, lXf(2), "LOAD")
          End With
          ' Moment and punching area are set to strip totals: the moment times the strip width,
          ' the area at least the simple-support need.
          lMip = lMip * lqdx
          lAsx = Math.Max(lAsx, lAsTx)

          RITINP(lParameterStr, enumStrimleRiktning.Xriktning, .Plass.Value, .Kant.Value, .cSkjuv, AsTop_x.fi, AsBottom_x.fi, lMf, lMs, lVd, lMip, lAsBuk, lAsBok, lAsSid, lAsx, lSpan, lCx, lCy, lXf, lLok, lSpan, lBX, lBY, lLbok, Stirrup.fi, Antalskarx, Antalskary)

          SPANV(enumStrimleRiktning.Yriktning, .Rady.num, lSpanJ, lSpanK)
          lSpan = lSpanJ + lSpanK

          With basCyraDex.cyraDex.Construction.ResultatArm
            .DataAccess(ll, enumStrimleRiktning.Yriktning, lAsBuk(1), lAsBuk(2),
                  lAsBok, lAsTx, lAsSid, lLok(2), lLok(1),
                  lLbok, "LOAD")
          End With

          With basCyraDex.cyraDex.Construction.ResultatStatik
            .DataAccess(ll, enumStrimleRiktning.Yriktning, lStatVd, lMs, lX0a, lX0b, lX0c, lX0d, lMip, lMf(1), lXf(1), lMf(2), lXf(2), "LOAD")
            .DataAccess(ll, enumStrimleRiktning.Xriktning, lDum, lDum, lDum, lDum, lDum, lDum, lDum, lDum, lXf(1), lDum, lXf(2), "LOAD")
          End With

          ' Same as X, with the Y width and the Y simple-support area.
          lMip = lMip * lqdy
          lAsy = Math.Max(lAsy, lAsTx)

          RITINP(lParameterStr, enumStrimleRiktning.Yriktning, .Plass.Value, .Kant.Value, .cSkjuv, AsTop_x.fi, AsBottom_x.fi, lMf, lMs, lVd, lMip, lAsBuk, lAsBok, lAsSid, lAsy, lSpan, lCx, lCy, lXf, lLok, lSpan, lBX, lBY, lLbok, Stirrup.fi, Antalskarx, Antalskary)

        End If
      End With
    Next

  End Sub


  ''' <summary>
  ''' Prints the moment and area row and a text sketch of the column strip with bar counts, spacings
  ''' and lengths. Sizes in m are printed in mm (×1000) and areas in m² per m in mm²/m (×1000²).
  ''' </summary>
  Sub RITINP(ByRef PELNUM As String,
             ByRef eRiktning As enumStrimleRiktning,
             ByRef PPLASS As String,
             ByRef PKANT As String,
             ByRef SKJUV As String,
             ByRef FIOK As Single, ByRef FIUK As Single,
             ByRef MF() As Single, ByRef MS As Single,
             ByRef VD As Single,
             ByRef MIP As Single,
             ByRef ASBUK() As Single, ByRef ASBOK As Single, ByRef ASSID As Single, ByRef ASG As Single,
             ByRef CCPEL As Single, ByRef Cx As Single, ByRef Cy As Single,
             ByRef XF() As Single,
             ByRef LOK() As Single,
             ByRef LUK As Single,
             ByRef BX As Single,
             ByRef BY As Single,
             ByRef LBOK As Single,
             ByRef FIBYG As Single,
             ByRef antalskarx As Single,
             ByRef antalskary As Single)

    Dim lSpanY As Single
    Dim lFi As Single
    Dim lLOS As Single
    Dim lNST As Integer
    Dim lDEL As Integer
    Dim lrk As Integer
    Dim lKVFL As Integer
    Dim lNSAMT As Integer
    Dim lNSTANG As Integer
    Dim RADTXT As String
    Dim rad(30) As String
    Dim FRAMST As String
    Dim TAKBETE As String
    Dim FOTBETE As String
    Dim LANGDRUBK As String
    Dim KORTRUBR As String
    Dim TOMRAD As String
    Dim STRECKRAD As String
    Dim BEREKNADX As Boolean
    Dim BEREKNADY As Boolean
    Dim Berakna As Boolean
    Dim txt As String
    Dim lCpel As Single
    Dim lsText() As String = {"Armeringsmängd och dimensionerande moment....armeringsriktning ",
                              " c    mf,b  Asuk   ms,b  Asök   mf,b  Asuk     Vd    Md   As ",
                              " mm   kNm/m mm2/m  kNm/m mm2/m  kNm/m mm2/m    kN    kNm  mm2/m"}


    Dim lsFocow() As String = {"  +――――――――――――――――――――――――――――――――――――――――――――――――――――+",       '0
                               "  |                                                    |",                       '1
                               "  |                                                    |",                       '2
                               "  |......            ................            ......|",                       '3
                               "  |     .            .              .            .     |",                       '4
                               "  |――――――――――――――――――――――――――――――――――――――――――――――――――――|",                       '5
                               "  |― ― ― ― ― ― ― ― ― ― ― ― ― ― ― ― ― ― ― ― ― ― ― ― ― ― |"}                       '6

    ' Sketch row templates: top border, empty inside, long and short markers, a solid line and a
    ' dashed line.
    TAKBETE = lsFocow(0)
    FOTBETE = lsFocow(1)
    LANGDRUBK = lsFocow(3)
    KORTRUBR = lsFocow(4)
    TOMRAD = lsFocow(5)
    STRECKRAD = lsFocow(6)

    'Strimlar
    basCyraDex.cyraDex.Doc.AddRows(1)
    txt = lsText(0) + clsStrimla.Riktning(eRiktning)
    basCyraDex.cyraDex.Doc.AddText(txt)
    basCyraDex.cyraDex.Doc.AddRows(1)
    basCyraDex.cyraDex.Doc.AddText(lsText(1))
    basCyraDex.cyraDex.Doc.AddText(lsText(2))
    basCyraDex.cyraDex.Doc.AddWrite({"F5.0", "F7.1", "F6.0", "F7.1", "F6.0", "F7.1", "F6.0", "F7.1", "F7.1", "F6.0"},
                                  New Object() {Math.Round(Cx * 1000.0), MF(1), Math.Round(ASBUK(1) * 1000 ^ 2), MS, Math.Round(ASBOK * 1000 ^ 2), MF(2), Math.Round(ASBUK(2) * 1000 ^ 2), VD, MIP, Math.Round(ASG * 1000 ^ 2)})

    rad(1) = TAKBETE
    rad(2) = FOTBETE
    rad(3) = FOTBETE
    rad(4) = FOTBETE
    rad(5) = FOTBETE
    rad(6) = LANGDRUBK
    rad(7) = KORTRUBR
    rad(8) = KORTRUBR
    rad(9) = KORTRUBR
    rad(10) = KORTRUBR
    ' Rows 11 to 19 mirror rows 9 to 1, so the sketch is symmetric about row 10.
    For lrk = 1 To 9
      rad(10 + lrk) = rad(10 - lrk)
    Next lrk

    BEREKNADX = False
    BEREKNADY = False
    FRAMST = " "

    ' Side reinforcement is drawn only when the area is above 1e-6.
    Berakna = ASSID > 0.000001

    ' Position and edge direction set which sides are cut off (BEREKNADX/Y) and which band width
    ' is drawn; for an edge column, lying along the edge direction cuts X, and lying across it
    ' cuts Y.
    If PPLASS = "I" Then
      lCpel = Cx
    ElseIf PPLASS = "K" Then
      If (PKANT = "X" And eRiktning = enumStrimleRiktning.Xriktning) Then
        BEREKNADX = True
        lCpel = Cy
      ElseIf (PKANT = "Y" And eRiktning = enumStrimleRiktning.Yriktning) Then
        BEREKNADX = True
        lCpel = Cy
      ElseIf (PKANT = "X" And eRiktning = enumStrimleRiktning.Yriktning) Then
        BEREKNADY = True
        lCpel = Cx
      ElseIf (PKANT = "Y" And eRiktning = enumStrimleRiktning.Xriktning) Then
        BEREKNADY = True
        lCpel = Cx
      End If
    ElseIf PPLASS = "H" Then
      BEREKNADY = True
      BEREKNADX = True
      lCpel = Cy
    End If

    ' An X cut prints rows 1..10, otherwise 1..19; a Y cut trims each row to 29 characters and
    ' moves bar text to column 7, otherwise 59 and 14.
    If BEREKNADX Then
      lKVFL = 10
    Else
      lKVFL = 19
    End If
    If BEREKNADY Then
      lNSAMT = 29
      lNSTANG = 7
    Else
      lNSAMT = 59
      lNSTANG = 14
    End If

    ' Column number goes on row 9 or 10, at the left or the middle, by which sides are cut.
    If BEREKNADX And BEREKNADY Then
      rad(9) = basCyraDex.cyraDex.Doc.InsertText(rad(9), 3, 4, PELNUM)
    ElseIf BEREKNADX Then
      rad(9) = basCyraDex.cyraDex.Doc.InsertText(rad(9), 28, 29, PELNUM)
    ElseIf BEREKNADY Then
      rad(10) = basCyraDex.cyraDex.Doc.InsertText(rad(10), 3, 4, PELNUM)
    Else
      rad(10) = basCyraDex.cyraDex.Doc.InsertText(rad(10), 28, 29, PELNUM)
    End If

    lrk = lNSAMT / 2 - 2

    txt = CStr(CCPEL * 1000.0)

    ' Side bars are drawn over the width from the band edge to the span moment position. Above 500
    ' mm spacing they are dropped, and their area spread over the band is added to the band as
    ' lLOS.
    If Berakna Then
      lFi = FIOK
      NSTDEL(lFi, ASSID, XF(1) - lCpel / 2, lNST, lDEL)
      If lDEL <= 500 Then
        txt = "Φ" + (lFi * 1000.0).ToString("#") + " s" + lDEL.ToString("#") + " " + (LOK(1) * 1000.0).ToString("#")
        rad(3) = basCyraDex.cyraDex.Doc.InsertText(TOMRAD, lNSTANG, lNSTANG + Len(txt), txt)
        lLOS = 0
      Else
        Berakna = False
        lLOS = (XF(1) + XF(2) - lCpel) * ASSID / lCpel
      End If
    Else
      lLOS = 0.0
    End If

    If BEREKNADY Then
      If PPLASS = "K" Then
        ' An edge column spreads support bars over lCpel/√2 plus any excess of BX over BY, and
        ' states that width and the anchorage below the sketch.
        lSpanY = lCpel / System.Math.Sqrt(2) + Math.Max(BX - BY, 0)
        NSTDEL(FIOK, Math.Max(ASG + lLOS, ASBOK), lSpanY, lNST, lDEL)
        FRAMST = "Stödarmeringen fördelas på sträckan" + Math.Round(lSpanY * 1000.0).ToString("#") + " mm Lb =" + Math.Round(LBOK * 1000.0).ToString("#") + " mm"
      ElseIf PPLASS = "H" Then
        ' A corner column uses whichever total area is larger, band or support over the longer
        ' span side, divided back to per-width over lCpel.
        lSpanY = Math.Max(ASG * lCpel, ASBOK * Math.Max(XF(1), XF(2))) / lCpel
        NSTDEL(FIOK, lSpanY, lCpel, lNST, lDEL)
      End If
      txt = "?■■■■■■■■" + CStr(lNST) + " Φ" + (FIOK * 1000.0).ToString("#") + " " + (LOK(2) * 1000.0).ToString("#") + "■■■■■■■"
      rad(8) = basCyraDex.cyraDex.Doc.InsertText(rad(8), 2, 2 + Len(txt), txt)
    Else
      ' Without a Y cut the support bars are drawn over the band width with their spacing.
      NSTDEL(FIOK, Math.Max(ASG + lLOS, ASBOK), lCpel, lNST, lDEL)
      txt = "■■■■■■■■ " + "Φ" + (FIOK * 1000.0).ToString("#") + " s" + lDEL.ToString("#") + " " + (LOK(2) * 1000.0).ToString("#") + "■■■■■■■"
      rad(8) = basCyraDex.cyraDex.Doc.InsertText(rad(8), lNSTANG, lNSTANG + Len(txt), txt)
    End If

    ' Bottom bars go on row 4 when X is cut (row 10 then becomes blank inside), else on row 12,
    ' sized for the larger of the two span areas.
    If BEREKNADX Then
      lrk = 4
      rad(10) = FOTBETE
    Else
      lrk = 12
    End If

    NSTDEL(FIUK, Math.Max(ASBUK(1), ASBUK(2)), LUK, lNST, lDEL)
    If eRiktning = enumStrimleRiktning.Xriktning Then
      txt = "X"
    Else
      txt = "Y"
    End If
    txt = "Φ" + (FIUK * 1000.0).ToString("#") + " s" + lDEL.ToString("#") + " " + (LUK * 1000.0).ToString("#") + " " + txt
    rad(lrk) = basCyraDex.cyraDex.Doc.InsertText(STRECKRAD, lNSTANG, lNSTANG + Len(txt), txt)

    ' The mirrored side bar text on row 17 uses the other span moment position.
    If Berakna Then
      NSTDEL(lFi, ASSID, XF(2) - lCpel / 2, lNST, lDEL)
      txt = "Φ" + (lFi * 1000.0).ToString("#") + " s" + lDEL.ToString("#") + " " + (LOK(1) * 1000.0).ToString("#")
      rad(17) = basCyraDex.cyraDex.Doc.InsertText(TOMRAD, lNSTANG, lNSTANG + Len(txt), txt)
    End If

    For lrk = 1 To lKVFL
      RADTXT = rad(lrk)
      If BEREKNADY Then
        RADTXT = Left(RADTXT, lNSAMT) + "|"
      End If
      If lrk = 1 Then
        basCyraDex.cyraDex.Doc.AddRows(1)
      End If
      basCyraDex.cyraDex.Doc.AddText(RADTXT)
    Next lrk

    If FRAMST <> " " Then basCyraDex.cyraDex.Doc.AddText(FRAMST)

    ' The shear reinforcement total prints only once per column, after the Y sketch, and only when
    ' SKJUV is found in "SBN" and the total is positive.
    If (eRiktning = enumStrimleRiktning.Yriktning And InStr("SBN", SKJUV) <> 0) And ((antalskarx + antalskary) > 0) Then
      txt = "Summa vertikal skjuvarmering  = " & (antalskarx + antalskary).ToString("#") & " antal skär"
      basCyraDex.cyraDex.Doc.AddText(txt)
    End If

  End Sub

  ''' <summary>
  ''' Gives spacing DEL in mm and bar count NST for bar diameter FI, area per width AsArea and width
  ''' BREDD. FI 0.012 and AsArea 0.0005 give spacing 226; over 1.5 m, 1500/226 ≈ 6.6 rounds to 7. At
  ''' least one bar is returned, and zero area gives 0 and 0.
  ''' </summary>
  Public Sub NSTDEL(ByRef FI As Single, ByRef AsArea As Single, ByRef BREDD As Single, ByRef NST As Integer, ByRef DEL As Integer)


    If AsArea > 0.000001 Then
      Dim area As Single = Math.PI * FI ^ 2 / 4
      DEL = basMath.nint(area / AsArea * 1000.0)

      NST = Math.Max(basMath.nint(BREDD * 1000.0 / DEL), 1)

    Else
      DEL = 0
      NST = 0
    End If

  End Sub

  ''' <summary>
  ''' Reads the results of member ISTANG for combination ILKB: end moments and shears, span moment
  ''' and its position, and zero-moment distances from two ARMERA passes.
  ''' </summary>
  Sub StatikResult(ByRef ISTANG As Integer,
                   ByRef ILKB As Integer,
                   ByRef LENGD As Single,
                   ByRef MV As Single,
                   ByRef VV As Single,
                   ByRef MH As Single,
                   ByRef VH As Single,
                   ByRef MF As Single,
                   ByRef XF As Single,
                   ByRef X0V1 As Single,
                   ByRef X0V2 As Single,
                   ByRef X0H1 As Single,
                   ByRef X0H2 As Single)

    Dim nvp As Integer = 4
    Dim nhp As Integer = 6
    Dim IDUM As Integer
    Dim IDENGOR As Integer
    Dim M(nhp, nvp) As Single
    Dim F(1) As Single
    Dim MF1(5) As Single
    Dim MF2(5) As Single
    Dim lr As Single
    Dim linvb As Boolean

    Frame.SectionForces.MOMEXT(True, ISTANG, ILKB, M, nvp, nhp)

    ' Column 3 holds left-end values and column 4 right-end values; rows 3 and 2 are moment and
    ' shear, rows 6 and 5 the same at the right.
    MV = M(3, 3)
    VV = M(2, 3)
    MH = M(6, 4)
    VH = M(5, 4)

    ' Span moment from the column 2 values, and with the flag True.
    Frame.SectionForces.MFALT(ISTANG, IDUM, True, ILKB, 0.0, M(2, 2), M(3, 2), linvb, MF, XF)

    F(1) = 0.001
    ' When ARMERA returns IDENGOR 0, the first distance is the whole length and the second 0;
    ' otherwise both come from MF2.
    Call basbbkavk2.ARMERA(1, IDUM, 0.0, LENGD, F, 1, MF1, MF2, IDENGOR)

    If IDENGOR = 0 Then
      X0V1 = LENGD
      X0H1 = 0
    Else
      X0V1 = MF2(1)
      X0H1 = MF2(2)
    End If

    ' Second pass with column 1 and the flag False only refreshes the state ARMERA reads; its span
    ' moment and position are thrown away.
    Frame.SectionForces.MFALT(ISTANG, IDUM, False, ILKB, 0.0, M(2, 1), M(3, 1), linvb, lr, lr)

    F(1) = 0.001
    Call basbbkavk2.ARMERA(1, IDUM, 0.0, LENGD, F, 1, MF1, MF2, IDENGOR)

    If IDENGOR = 0 Then
      X0V2 = LENGD
      X0H2 = 0
    Else
      X0V2 = MF2(1)
      X0H2 = MF2(2)
    End If
  End Sub

  ''' <summary>
  ''' Runs statics for every calculated column in both directions, and saves the support results
  ''' right after each frame solve, because the next GenStatikStrimla clears nodes and forces.
  ''' </summary>
  Public Sub StatikStrimla(ByVal XStrimlaItems As System.Collections.Generic.List(Of clsStrimla),
                           ByVal YStrimlaItems As System.Collections.Generic.List(Of clsStrimla),
                           ByRef T As Single,
                           ByRef Lengd As Single)

    Dim ll As Integer = 0


    For Each lPelarDimKeyPar In basCyraDex.cyraDex.Construction.PelarDimLista.Items

      With lPelarDimKeyPar.Value
        If .bCalc Then
          ll = ll + 1
          Dim lRiktning As enumStrimleRiktning
          Dim lLJ, lLK As Single

          For lRiktning = enumStrimleRiktning.Xriktning To enumStrimleRiktning.Yriktning
            ' Strip width comes from half the distances to the neighbouring rows across the strip.
            STRLBW(lRiktning, .Radx.num, .Rady.num, lLJ, lLK)

            If lRiktning = enumStrimleRiktning.Xriktning Then
              ' An X strip lies on the column's Y row and a Y strip on its X row.
              GenStatikStrimla(0, XStrimlaItems, .Rady.num, T, lLJ, lLK, Lengd)
            Else
              GenStatikStrimla(1, YStrimlaItems, .Radx.num, T, lLJ, lLK, Lengd)
            End If

            If lRiktning = enumStrimleRiktning.Xriktning Then
              ' Rows are 1-based and the lists 0-based, hence the − 1.
              DIMMV(ll, lRiktning, .Radx.num, XStrimlaItems.Item(.Radx.num - 1).Id, XStrimlaItems.Item(.Radx.num - 1).eInspanning)
            Else
              DIMMV(ll, lRiktning, .Rady.num, YStrimlaItems.Item(.Rady.num - 1).Id, YStrimlaItems.Item(.Rady.num - 1).eInspanning)
            End If
          Next
        End If
      End With
    Next

  End Sub

  ''' <summary>
  ''' Builds a continuous beam along one strip line and solves it: slab section, column spring
  ''' supports or plain supports per strip, and surface loads per span. NodeList and ForceList are
  ''' cleared first, so only one strip is held at a time.
  ''' </summary>
  Public Sub GenStatikStrimla(ByVal eStrimleRiktning As enumStrimleRiktning,
                              ByVal pStrimlaItems As System.Collections.Generic.List(Of clsStrimla),
                              ByRef LINJE As Integer,
                              ByRef T As Single,
                              ByRef LJ As Single,
                              ByRef LK As Single,
                              ByVal Lengd As Single)

    Dim BEF(8) As Single
    Dim E As Single
    Dim EFI As Single
    Dim LSTNR As Integer = 0
    Dim IBEAM As Integer


    basCyraDex.cyraDex.Construction.NodeList.Init()
    basCyraDex.cyraDex.Construction.Load.ForceList.Init()


    ' Section is thickness by total strip width, LJ + LK.
    BEF(1) = T
    BEF(2) = LJ + LK
    ' Elastic modulus 30·10⁶; columns use 0.4 of it.
    E = 30 * 10 ^ 6
    EFI = 0.4 * E

    'Matutm
    clsMaterial.MTRLFIL(1, enumMaterialType.eRegtangulart, E, 0.4 * E, BEF, "SAVE")

    Dim i As Integer = 0
    'Nodeplintar
    For Each Strimla In pStrimlaItems
      i = i + 1
      ' Strips with Id "P" or "V" become rotational springs from a standard column: the edge
      ' column at the first and last strip, the inner column elsewhere.
      If Strimla.Id = "P" Or Strimla.Id = "V" Then
        Dim lPelarDim As clsPelarDim

        If i = 1 Or i = pStrimlaItems.Count Then
          lPelarDim = basCyraDex.cyraDex.Construction.PelarDimLista.GetDefaultPelare(enumStdPelare.eStdKantPelare)
        Else
          lPelarDim = basCyraDex.cyraDex.Construction.PelarDimLista.GetDefaultPelare(enumStdPelare.eStdInnerpelare)
        End If

        Dim lZ As Single

        ' Circular columns ("C") use πd⁴/64; rectangular ones use b·h³/12, with h the side along
        ' the strip direction.
        If lPelarDim.Typ.Value = "C" Then
          lZ = (Math.PI * lPelarDim.Bx.num ^ 4 / 64)
        ElseIf Strimla.Id = "V" Then
          If eStrimleRiktning = enumStrimleRiktning.Xriktning Then
            lZ = lPelarDim.By.num * lPelarDim.Bx.num ^ 3 / 12
          Else
            lZ = lPelarDim.Bx.num * lPelarDim.By.num ^ 3 / 12
          End If
        Else
          If eStrimleRiktning = enumStrimleRiktning.Xriktning Then
            lZ = lPelarDim.By.num * lPelarDim.Bx.num ^ 3 / 12
          Else
            lZ = lPelarDim.Bx.num * lPelarDim.By.num ^ 3 / 12
          End If
        End If

        ' All three restraint cases give the spring 3·EFI·I / Lengd. With Bx 0.4, By 0.3 in X, I =
        ' 0.0016 and for 2.8 m the stiffness is about 20571. Other restraint values add no node.
        Select Case Strimla.eInspanning
          Case enumInspanning.eFast
            Dim lNode As New clsNode
            With lNode
              .xkrd.num = Strimla.Krd.num
              .eTyp = enumNodeType.eRotationsfjäder
              .Styvhet.num = 3.0F * EFI * lZ / Lengd
            End With
            clsNodeFile.List.Add(lNode)

          Case enumInspanning.eFastNertil
            Dim lNode As New clsNode
            With lNode
              .xkrd.num = Strimla.Krd.num
              .eTyp = enumNodeType.eRotationsfjäder
              .Styvhet.num = 3.0F * EFI * lZ / Lengd
            End With
            clsNodeFile.List.Add(lNode)

          Case enumInspanning.eLedadNertil
            Dim lNode As New clsNode
            With lNode
              .xkrd.num = Strimla.Krd.num
              .eTyp = enumNodeType.eRotationsfjäder
              .Styvhet.num = 3.0F * EFI * lZ / Lengd
            End With
            clsNodeFile.List.Add(lNode)
        End Select
      Else
        ' Other strips become plain nodes whose type is the strip Id.
        Dim lNode As New clsNode
        With lNode
          .xkrd.num = Strimla.Krd.num
          .cTyp = Strimla.Id
        End With
        clsNodeFile.List.Add(lNode)

      End If

    Next

    basCyraDex.cyraDex.Construction.NodeList.UpdateLists()

    'Laster
    For STOD As Integer = 1 To (pStrimlaItems.Count - 1)
      GetSurfaceLoad(eStrimleRiktning, LJ, LK, STOD, LINJE, LSTNR)
    Next

    Frame.Frame_beam(IBEAM)

  End Sub

  ''' <summary>
  ''' Saves support results for the column at support STOD: the total reaction, the lower end
  ''' moment, zero-moment distances, a column moment MPL and span moments with positions, all from
  ''' load combination 1.
  ''' </summary>
  Public Sub DIMMV(ByRef PELNR As Integer, ByRef eStrimleRiktning As enumStrimleRiktning, ByVal STOD As Integer, ByVal UPPL As String, ByVal INSP As Integer)
    Dim VD As Single
    Dim MH1, VH1, MF1, XF1, X0H1, X0H2 As Single
    Dim MV2, VV2, MF2, XF2, X0V1, X0V2 As Single
    Dim MPL As Single = 0.0
    Dim DUM As Single
    Dim L0 As Single
    Dim FLAGSM As Boolean
    Dim FLAGGA2 As Boolean
    Dim FLAGGA As Boolean
    Dim lPelarDim As clsPelarDim


    '   dimensionerande moment , VARDEN HAMTAS FRAN STRIMLA

    FLAGSM = (STOD = StrimlaCount(eStrimleRiktning))
    FLAGGA2 = (STOD = 1)
    FLAGGA = FLAGGA2 Or FLAGSM

    ' The left span's results are measured from its left end, so positions are changed to
    ' distances from this support by L0 − x.
    If Not FLAGGA2 Then

      L0 = ElementLength(eStrimleRiktning, STOD - 1)

      StatikResult(STOD - 1, 1, L0, DUM, DUM,
                   MH1, VH1, MF1, XF1, DUM, DUM, X0H1, X0H2)

      XF1 = L0 - XF1
      X0H1 = L0 - X0H1
      X0H2 = L0 - X0H2

    Else
      MH1 = 0.0 : VH1 = 0.0
      MF1 = 0.0 : XF1 = 0.0
      X0H1 = 0.0 : X0H2 = 0.0

    End If

    ' The first support has no left span and the last no right span; those values stay 0.
    If Not FLAGSM Then
      L0 = ElementLength(eStrimleRiktning, STOD)

      StatikResult(STOD, 1, L0, MV2, VV2, DUM, DUM,
                   MF2, XF2, X0V1, X0V2, DUM, DUM)

    Else
      MV2 = 0.0 : VV2 = 0.0
      MF2 = 0.0 : XF2 = 0.0
      X0V1 = 0.0 : X0V2 = 0.0
    End If


    ' Reaction is the left span's right-end shear as absolute value plus the right span's left-end
    ' shear.
    VD = Math.Abs(VH1) + VV2

    If FLAGGA Then
      lPelarDim = basCyraDex.cyraDex.Construction.PelarDimLista.GetDefaultPelare(enumStdPelare.eStdKantPelare)
    Else
      lPelarDim = basCyraDex.cyraDex.Construction.PelarDimLista.GetDefaultPelare(enumStdPelare.eStdInnerpelare)
    End If


    ' At an end support, MPL is the adjacent end moment, halved when INSP is 1.
    If FLAGGA Then
      If FLAGGA2 Then
        MPL = Math.Abs(MV2)
      ElseIf FLAGSM Then
        MPL = Math.Abs(MH1)
      End If
      If INSP = 1 Then MPL = MPL / 2

    Else
      ' At an inner column support, MPL is the moment difference across it, halved when INSP is 1.
      If UPPL = "P" Or UPPL = "V" Then
        If INSP = 1 Then
          MPL = Math.Abs(MV2 - MH1) / 2.0
        Else
          MPL = Math.Abs(MV2 - MH1)
        End If
      Else
        ' Other supports use the imbalance of the two shears: Bx 0.4, VV2 60, VD 100 gives
        ' 0.4·|0.5 − 0.6|·100 = 4.
        If eStrimleRiktning = enumStrimleRiktning.Xriktning Then
          MPL = lPelarDim.Bx.num * Math.Abs(0.5 - VV2 / VD) * VD
        ElseIf eStrimleRiktning = enumStrimleRiktning.Yriktning Then
          MPL = lPelarDim.By.num * Math.Abs(0.5 - VV2 / VD) * VD
        End If
      End If

    End If
    basCyraDex.cyraDex.Construction.ResultatStatik.DataAccess(PELNR, eStrimleRiktning, VD, Math.Min(MH1, MV2), X0H1, X0V1, X0H2, X0V2, MPL, MF1, XF1, MF2, XF2, "SAVE")

  End Sub

#End Region

#Region "Gemensam"

  ''' <summary>
  ''' Distance between strip Element and the one before it in the 0-based list; ElementLength(1) is
  ''' the first span. Any direction other than X uses the Y list.
  ''' </summary>
  Public Function ElementLength(ByRef eStrimleRiktning As enumStrimleRiktning, ByRef Element As Integer) As Single

    Select Case eStrimleRiktning
      Case enumStrimleRiktning.Xriktning
        With basCyraDex.cyraDex.Construction.Xstrimlalista
          Return .Items(Element).Krd.num - .Items(Element - 1).Krd.num
        End With

      Case Else
        With basCyraDex.cyraDex.Construction.Ystrimlalista
          Return .Items(Element).Krd.num - .Items(Element - 1).Krd.num
        End With
    End Select

  End Function

  ''' <summary>
  ''' Returns half the distance to the previous and to the next row across the strip; at an outer
  ''' row the neighbour is the row itself, so that half is 0. Y coordinates 0, 5, 11 with row 2 give
  ''' LJ 2.5 and LK 3.
  ''' </summary>
  Public Sub STRLBW(ByRef eStrimleRiktning As enumStrimleRiktning, ByRef RADX As Integer, ByRef RADY As Integer, ByRef LJ As Single, ByRef LK As Single)

    Dim lX, lsX, lsY As Single

    If eStrimleRiktning = enumStrimleRiktning.Xriktning Then
      GetCoordXY(RADX, Math.Max(RADY - 1, 1), lX, LJ)
      GetCoordXY(RADX, RADY, lX, lsY)
      GetCoordXY(RADX, Math.Min(RADY + 1, StrimlaCount(enumStrimleRiktning.Yriktning)), lX, LK)
      LK = (LK - lsY) / 2.0
      LJ = (lsY - LJ) / 2.0
    Else
      GetCoordXY(Math.Max(RADX - 1, 1), RADY, LJ, lX)
      GetCoordXY(RADX, RADY, lsX, lX)
      GetCoordXY(Math.Min(RADX + 1, StrimlaCount(enumStrimleRiktning.Xriktning)), RADY, LK, lX)
      LK = (LK - lsX) / 2.0
      LJ = (lsX - LJ) / 2.0
    End If
  End Sub

  ''' <summary>
  ''' Coordinates of the 1-based X and Y rows.
  ''' </summary>
  Public Sub GetCoordXY(ByRef STODX As Integer, ByRef STODY As Integer, ByRef X As Single, ByRef Y As Single)

    With basCyraDex.cyraDex.Construction
      X = .Xstrimlalista.Items.Item(STODX - 1).Krd.num
      Y = .Ystrimlalista.Items.Item(STODY - 1).Krd.num
    End With

  End Sub

  ''' <summary>
  ''' Adds the surface loads on one span of a strip line as uniform forces, with values mixed from
  ''' the two sides of the line by width.
  ''' </summary>
  Public Sub GetSurfaceLoad(ByRef eStrimleRiktning As enumStrimleRiktning, ByRef LJ As Single, ByRef LK As Single, ByRef STOD As Integer, ByRef LINJE As Integer, ByRef LSTNR As Integer)

    Dim lSTODX1, lSTODX2, lSTODY1, lSTODY2, lElement As Integer
    Dim lLaster(2, 3) As Single
    Dim lxkrd1, lxkrd2, lykrd1, lykrd2, lxkrd, lLength As Single
    Dim LinjeStart, LinjeSlut, lekant As Boolean
    Dim DARIJEL(2) As Single
    Dim lGk, lQkb, lQkf As Single
    Dim lDRIJEL1, lDRIJEL2 As Single

    ' An X span runs from row STOD to STOD+1 along Y row LINJE; the Y case swaps the roles.
    If eStrimleRiktning = enumStrimleRiktning.Xriktning Then
      lSTODX1 = STOD : lSTODX2 = STOD + 1
      lSTODY1 = LINJE : lSTODY2 = LINJE
      lekant = basCyraDex.cyraDex.Construction.Ystrimlalista.kant(LINJE)

      GetCoordXY(lSTODX1, lSTODY1, lxkrd1, lykrd1)
      GetCoordXY(lSTODX2, lSTODY2, lxkrd2, lykrd2)

      lxkrd = lxkrd1
      lLength = lxkrd2 - lxkrd1
    Else
      lSTODX1 = LINJE : lSTODX2 = LINJE
      lSTODY1 = STOD : lSTODY2 = STOD + 1
      lekant = basCyraDex.cyraDex.Construction.Xstrimlalista.kant(LINJE)

      GetCoordXY(lSTODX1, lSTODY1, lxkrd1, lykrd1)
      GetCoordXY(lSTODX2, lSTODY2, lxkrd2, lykrd2)

      lxkrd = lykrd1
      lLength = lykrd2 - lykrd1
    End If

    Dim Berakna2 As Boolean

    For Each YtLast In basCyraDex.cyraDex.Construction.Load.YtlastList.Items
      LinjeStart = False

      If eStrimleRiktning = enumStrimleRiktning.Xriktning Then
        ' A load counts only if its row range covers the span. On an edge line, or a line inside
        ' the load, it acts on both sides; on a load boundary it acts on one side only: side 1
        ' (width LJ) when the load ends at the line, side 2 (width LK) otherwise.
        If YtLast.Rady1.num <= lSTODY1 And YtLast.Rady2.num >= lSTODY2 And YtLast.Radx1.num <= lSTODX1 And YtLast.Radx2.num >= lSTODX2 Then
          If lekant Then
            lElement = 1 : LinjeStart = True : LinjeSlut = True
          ElseIf (YtLast.Rady1.num = LINJE Or YtLast.Rady2.num = LINJE) Then
            LinjeStart = True
            LinjeSlut = False
            Berakna2 = YtLast.Rady2.num = LINJE
            If Berakna2 Then
              lElement = 1
            Else
              lElement = 2
            End If
          ElseIf YtLast.Radx1.num <= lSTODX1 And YtLast.Radx2.num >= lSTODX2 Then
            lElement = 1 : LinjeStart = True : LinjeSlut = True
          End If
        End If
      Else
        If YtLast.Radx1.num <= lSTODX1 And YtLast.Radx2.num >= lSTODX2 And YtLast.Rady1.num <= lSTODY1 And YtLast.Rady2.num >= lSTODY2 Then
          If lekant Then
            lElement = 1 : LinjeStart = True : LinjeSlut = True
          ElseIf (YtLast.Radx1.num = LINJE Or YtLast.Radx2.num = LINJE) Then
            LinjeStart = True
            LinjeSlut = False
            Berakna2 = YtLast.Radx2.num = lSTODX2
            If Berakna2 Then
              lElement = 1
            Else
              lElement = 2
            End If
          ElseIf YtLast.Rady1.num <= lSTODY1 And YtLast.Rady2.num >= lSTODY2 Then
            lElement = 1 : LinjeStart = True : LinjeSlut = True
          End If
        End If
      End If

      If LinjeStart Then

        lLaster(lElement, 1) = YtLast.Gk.num
        lLaster(lElement, 2) = YtLast.Qkb.num
        lLaster(lElement, 3) = YtLast.Qkf.num

        If Berakna2 Then
          DARIJEL(lElement) = LJ
        Else
          DARIJEL(lElement) = LK
        End If

        ' A load acting on both sides copies side 1 into side 2.
        If LinjeSlut Then
          lLaster(2, 1) = lLaster(1, 1)
          lLaster(2, 2) = lLaster(1, 2)
          lLaster(2, 3) = lLaster(1, 3)
          DARIJEL(2) = DARIJEL(1)
        End If

      End If
    Next

    ' When the last state is both sides, the side 1 values are used. Otherwise they are weighted
    ' by width: Gk 5 over LJ 2.5 and 3 over LK 3 give (12.5 + 9) / 5.5 ≈ 3.91.
    If LinjeSlut Then
      lGk = lLaster(1, 1)
      lQkb = lLaster(1, 2)
      lQkf = lLaster(1, 3)
    Else
      lDRIJEL1 = DARIJEL(1) / (DARIJEL(1) + DARIJEL(2))
      lDRIJEL2 = DARIJEL(2) / (DARIJEL(1) + DARIJEL(2))

      lGk = lLaster(1, 1) * lDRIJEL1 + lLaster(2, 1) * lDRIJEL2
      lQkb = lLaster(1, 2) * lDRIJEL1 + lLaster(2, 2) * lDRIJEL2
      lQkf = lLaster(1, 3) * lDRIJEL1 + lLaster(2, 3) * lDRIJEL2
    End If

    ' Each positive value becomes a trapezoid load with equal ends over the whole span; Qkb and
    ' Qkf are both added as floor load.
    If lGk > 0.0 Then
      LSTNR = LSTNR + 1
      Dim lForceGk As New clsForce
      With lForceGk
        .Typ = clsForce_bas.enumForceType.Trapets
        .LoadType.Typ = clsLoadType.enumStandard.eDeadweight
        .Vanster.num = lGk
        .Hoger.num = lGk
        .Start.num = lxkrd
        .Utbredning.num = lLength
      End With
      basCyraDex.cyraDex.Construction.Load.ForceList.add(lForceGk)
    End If

    If lQkb > 0.0 Then
      LSTNR = LSTNR + 1
      Dim lForceQkb As New clsForce
      With lForceQkb
        .Typ = clsForce_bas.enumForceType.Trapets
        .LoadType.Typ = clsLoadType.enumStandard.eFloorLoad
        .Vanster.num = lQkb
        .Hoger.num = lQkb
        .Start.num = lxkrd
        .Utbredning.num = lLength
      End With
      basCyraDex.cyraDex.Construction.Load.ForceList.add(lForceQkb)
    End If

    If lQkf > 0.0 Then
      LSTNR = LSTNR + 1
      Dim lForceQkf As New clsForce
      With lForceQkf
        .Typ = clsForce_bas.enumForceType.Trapets
        .LoadType.Typ = clsLoadType.enumStandard.eFloorLoad
        .Vanster.num = lQkf
        .Hoger.num = lQkf
        .Start.num = lxkrd
        .Utbredning.num = lLength
      End With
      basCyraDex.cyraDex.Construction.Load.ForceList.add(lForceQkf)
    End If

  End Sub

#End Region

End Class
