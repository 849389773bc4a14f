Option Strict Off
Option Explicit On

Public Class clsReport
    Public Antalsnitt As New clsHelTal
    ''' <summary>
    ''' Section count saved by UtResConDes and read by UtIndConDes and the result calls. Until
    ''' UtResConDes has run it is 0, so the geometry loop in UtIndConDes prints no rows.
    ''' </summary>
    Private CurrentNoOfSections As Integer
    ''' <summary>
    ''' Result-group switches. GetSettings in the constructor overwrites these True initializers, so
    ''' the stored settings decide what UtResConDes prints.
    ''' </summary>
    Public IncludeULSBending As Boolean = True
    Public IncludeULSShear As Boolean = True
    Public IncludeSLSBending As Boolean = True
    Public IncludeSLSCrackControl As Boolean = True
    Public IncludeFatigue As Boolean = True

    ''' <summary>
    ''' Loads the Include flags from My.Settings, so each new clsReport starts with the saved
    ''' choices.
    ''' </summary>
    Public Sub New()
        GetSettings()
    End Sub

    ''' <summary>
    ''' DimConcreteULS supplies the reinforcement, stirrup, section and concrete passed to the
    ''' material and result calls. DimConcreteSLS supplies the crack-width limits that UtIndConDes
    ''' prints. Neither object is replaced here.
    ''' </summary>
    Public Sub UtResConDes(lines As clsLines, NoOfSections As Integer,
        ConcreteMaterial As clsConcreteMaterial,
        ByRef DimConcreteULS As clsSectionConcreteULS,
        ByRef DimConcreteSLS As clsSectionConcreteSLS)

        ' Must be stored before UtIndConDes runs, because that method loops over sections using
        ' this field rather than a parameter.
        CurrentNoOfSections = NoOfSections
        ' Index 0 heads the design part and index 1 heads the reinforcement part. The Swedish
        ' array keeps the same order, so either array can be indexed alike.
        Dim strChoices As String() = {"ConcreteDesign Bridge Ec2", "Reinforcement", "Fatigue"}
        Dim strválbar As String()
        Dim strvalbarswe() As String = {"Brobana", "Armering", "Utmattning"}
        If (clsfrm.CurrentLanguage = enumLanguage.Sv) Then strválbar = strvalbarswe Else strválbar = strChoices
        '
        If basCyraDex.cyraDex.Construction.Classification.Calc.Value Then
            If (clsfrm.CurrentLanguage = enumLanguage.Sv) Then
                basCyraDex.cyraDex.Construction.ULSBending_Ref.force.RubReport = "Klassning referenskrafter för böjdimensionering.@"
                basCyraDex.cyraDex.Construction.ULSBending.force.RubReport = "Klassning uppskalade krafter för böjdimensionering.@"
                basCyraDex.cyraDex.Construction.ULSShear_Ref.RubReport = "Klassning referenskrafter för tvärkraftsdimensionering.@"
                basCyraDex.cyraDex.Construction.ULSShear.RubReport = "Klassning uppskalade krafter för tvärkraftsdimensionering.@"

                basCyraDex.cyraDex.Construction.ULSBending_Ref.AsCalc.RubResult = "Klassning referenskrafter, böjarmering.@"
                basCyraDex.cyraDex.Construction.ULSBending.AsCalc.RubResult = "Klassning uppskalade krafter, böjarmering.@"
                basCyraDex.cyraDex.Construction.ULSShear_Ref.RubResult = "Klassning referenskrafter, tvärkraftsarmering.@"
                basCyraDex.cyraDex.Construction.ULSShear.RubResult = "Klassning uppskalade krafter, tvärkraftsarmering.@"
                basCyraDex.cyraDex.Construction.SLSCrackWidth.AsCalc.RubResult = "BKT böjarmering.@"
            Else

                basCyraDex.cyraDex.Construction.ULSBending_Ref.force.RubReport = "Classification Ref forces for bending desígn.@"
                basCyraDex.cyraDex.Construction.ULSBending.force.RubReport = "Classification Scaled up forces for bending desígn.@"
                basCyraDex.cyraDex.Construction.ULSShear_Ref.RubReport = "Classification Ref forces for shear desígn.@"
                basCyraDex.cyraDex.Construction.ULSShear.RubReport = "Classification Scaled up forces for shear desígn.@"

                basCyraDex.cyraDex.Construction.ULSBending_Ref.AsCalc.RubResult = "Classification Ref forces, bending reinforcment.@"
                basCyraDex.cyraDex.Construction.ULSBending.AsCalc.RubResult = "Classification Scaled up forces, bending reinforcment.@"
                basCyraDex.cyraDex.Construction.ULSShear_Ref.RubResult = "Classification Ref forces, Shear reinforcement.@"
                basCyraDex.cyraDex.Construction.ULSShear.RubResult = "Classification Scaled up forces, Shear reinforcement.@"
                basCyraDex.cyraDex.Construction.SLSCrackWidth.AsCalc.RubResult = "SLS bending reinforcement.@"
            End If
        Else
            If (clsfrm.CurrentLanguage = enumLanguage.Sv) Then
                basCyraDex.cyraDex.Construction.ULSBending.force.RubReport = "BGT snittkrafter för böjdimensionering.@"
                basCyraDex.cyraDex.Construction.ULSShear.RubReport = "BGT snittkrafter för tvärkraftsdimensionering.@"

                basCyraDex.cyraDex.Construction.ULSBending.AsCalc.RubResult = "BGT böjarmering.@"
                basCyraDex.cyraDex.Construction.ULSShear.RubResult = "BGT tvärkraftsarmering.@"
                basCyraDex.cyraDex.Construction.SLSCrackWidth.AsCalc.RubResult = "BKT böjarmering.@"
            Else

                basCyraDex.cyraDex.Construction.ULSBending.force.RubReport = "ULS Applied forces for bending desígn.@"
                basCyraDex.cyraDex.Construction.ULSShear.RubReport = "ULS Applied forces for shear desígn.@"

                basCyraDex.cyraDex.Construction.ULSBending.AsCalc.RubResult = "ULS bending reinforcement.@"
                basCyraDex.cyraDex.Construction.ULSShear.RubResult = "ULS Shear reinforcement.@"
                basCyraDex.cyraDex.Construction.SLSCrackWidth.AsCalc.RubResult = "SLS bending reinforcement.@"
            End If
        End If

        ' Report order is: design heading, material data, input data from UtIndConDes, a new page,
        ' then the reinforcement results.
        basCyraDex.cyraDex.doc.AddRub(strválbar(0))

        ' Material output takes the ULS top, bottom and stirrup reinforcement, and the SLS
        ' material report follows it.
        ConcreteMaterial.UtMaterial(DimConcreteULS.AsTop, DimConcreteULS.AsBottom, DimConcreteULS.Stirrup)
        ConcreteMaterial.ReportConcreteSLS()

        UtIndConDes(lines, DimConcreteSLS)

        basCyraDex.cyraDex.doc.MakeNewPage()
#Region "Reinforcment"
        basCyraDex.cyraDex.doc.AddRub(strválbar(1))

        ' ULS bending is gated by its flag only, with no count or Valid() check. In classification
        ' mode the reference result is printed before the scaled-up one, both for the same lines
        ' and section.
        If IncludeULSBending Then
            If basCyraDex.cyraDex.Construction.Classification.Calc.Value Then
                basCyraDex.cyraDex.Construction.ULSBending_Ref.AsCalc.ReportLayer(lines.ULSBending, CurrentNoOfSections, DimConcreteULS.Section)
                basCyraDex.cyraDex.Construction.ULSBending.AsCalc.ReportLayer(lines.ULSBending, CurrentNoOfSections, DimConcreteULS.Section)
            Else
                basCyraDex.cyraDex.Construction.ULSBending.AsCalc.ReportLayer(lines.ULSBending, CurrentNoOfSections, DimConcreteULS.Section)
            End If
        End If

        ' SLS bending layers need SLS lines and the flag but not Valid(), unlike the crack-width
        ' block further down, which needs all three.
        If lines.SLSBending.Count > 0 And IncludeSLSBending Then
            basCyraDex.cyraDex.Construction.SLSCrackWidth.AsCalc.ReportLayer(lines.SLSBending, CurrentNoOfSections, DimConcreteULS.Section)
        End If

        ' Actual bending reinforcement and the ReportLb output are printed on every call, whatever
        ' the Include flags are.
        basCyraDex.cyraDex.Construction.CurrentReinforcment.AsBending.Actual.Report(lines.ULSBending, CurrentNoOfSections, DimConcreteULS.Section)
        basCyraDex.cyraDex.Construction.CurrentReinforcment.AsBending.ReportLb()

        ' Shear results need shear lines, a True Valid() and the flag. Classification mode again
        ' prints the reference result before the scaled-up one.
        If lines.ULSShear.Count > 0 And
            basCyraDex.cyraDex.Construction.ULSShear.Valid() And IncludeULSShear Then
            If basCyraDex.cyraDex.Construction.Classification.Calc.Value Then
                basCyraDex.cyraDex.Construction.ULSShear_Ref.Result(lines.ULSShear, CurrentNoOfSections)
                basCyraDex.cyraDex.Construction.ULSShear.Result(lines.ULSShear, CurrentNoOfSections)
            Else
                basCyraDex.cyraDex.Construction.ULSShear.Result(lines.ULSShear, CurrentNoOfSections)
            End If
        End If

        ' Crack control and crack width both read the SLS bending lines, but each is switched by
        ' its own flag and its own Valid().
        If lines.SLSBending.Count > 0 And
            basCyraDex.cyraDex.Construction.SLSCrackControl.Valid() And IncludeSLSCrackControl Then
            basCyraDex.cyraDex.Construction.SLSCrackControl.Report(lines.SLSBending, CurrentNoOfSections)
        End If

        If lines.SLSBending.Count > 0 And
            basCyraDex.cyraDex.Construction.SLSCrackWidth.Valid() And IncludeSLSBending Then
            basCyraDex.cyraDex.Construction.SLSCrackWidth.Report(lines.SLSBending, CurrentNoOfSections)
        End If

        If lines.Fatigue.Count > 0 And
            basCyraDex.cyraDex.Construction.Fatigue.Valid() And IncludeFatigue Then
            ' Fatigue results receive, along with the lines and section count, the fatigue design
            ' strength from the ULS concrete (fcdfat) and the ULS stirrup.
            basCyraDex.cyraDex.Construction.Fatigue.Result(lines.Fatigue, CurrentNoOfSections, DimConcreteULS.Concrete.fcdfat(), DimConcreteULS.Stirrup)
        End If
#End Region
    End Sub

    ''' <summary>
    ''' Prints the input data: stirrup parameters, a geometry table with one row per reported line
    ''' and section, then applied ULS and SLS forces and fatigue input. Its blocks check line counts
    ''' and Valid() but not the Include flags, so input appears even for result groups that are
    ''' switched off. It reads CurrentNoOfSections, so it depends on UtResConDes having set that
    ''' field first.
    ''' </summary>
    Public Sub UtIndConDes(ByRef Lines As clsLines, ByRef DimConcreteSLS As clsSectionConcreteSLS)

        Dim det As Integer
        Dim barno As Integer
        ' Nine-element buffer (indices 0 to 8) filled by GetMatt; the geometry rows print indices
        ' 1 to 8.
        Dim mat() As Single = New Single(8) {}
        Dim l As Single
        Dim LNexcTopp As Single
        Dim atop As Single
        Dim abot As Single
        Dim asmin As Single

        ' Index 0 is the block title and indices 1 to 5 are labels, each written with one value by
        ' the AddWrite calls below. The Swedish array must keep the same order.
        Dim UtIndDes() As String = {
            "Parameters stirrups......@",
            "Stirrups angle, default value...................... --.--",
            "Stirrups number of legs, default value............. --.--",
            "Diameter of mandrel................................ --.-- mm",
            "Strut angle teta, default value.................... --.--",
            "al, shifting of moment curve....................... "
            }

        Dim UtIndDes_swe() As String = {
            "Parametrar byglar..........@",
            "Bygelns lutning, standardvärde..................... --.--",
            "Antal skär bygel, standardvärde.................... --.--",
            "Bockningsdiameter byglar........................... --.--",
            "Trycksträvans lutning, standardvärde............... --.--",
            "al, dragkraftskrurvans förskjutning................ "
            }
        ' Language dependet
        Dim UtIndDes_lingo As String()

        Dim i As Integer

        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            UtIndDes_lingo = UtIndDes_swe
        Else
            UtIndDes_lingo = UtIndDes
        End If
        ' Variabler per balk
        basCyraDex.cyraDex.doc.AddRows(2)
        basCyraDex.cyraDex.doc.AddText(UtIndDes_lingo(0))
        basCyraDex.cyraDex.doc.AddRows(1)
        basCyraDex.cyraDex.doc.AddWrite(
            {"A", "T53", "F5.1"},
            {UtIndDes_lingo(1), basCyraDex.cyraDex.Construction.Parametrar.BetaBygel.num})
        basCyraDex.cyraDex.doc.AddWrite(
            {"A", "T53", "F5.1"},
            {UtIndDes_lingo(2), basCyraDex.cyraDex.Construction.Parametrar.SkarPerBygel.num})
        ' The mandrel diameter comes from the fatigue object (BockningsRadie.nummm), while the
        ' other stirrup values come from Parametrar.
        basCyraDex.cyraDex.doc.AddWrite(
            {"A", "T53", "F5.1"},
            {UtIndDes_lingo(3), basCyraDex.cyraDex.Construction.Fatigue.BockningsRadie.nummm})
        basCyraDex.cyraDex.doc.AddWrite(
            {"A", "T53", "F5.2"},
            {UtIndDes_lingo(4), basCyraDex.cyraDex.Construction.Parametrar.Teta.num})
        ' The last row prints the text value sAl with format A instead of a number.
        basCyraDex.cyraDex.doc.AddWrite(
            {"A", "T53", "A"},
            {UtIndDes_lingo(5), basCyraDex.cyraDex.Construction.BetongMaterial.sAl})

        ' Indices 0 to 9 are section-type titles chosen by det: det 1 gives index 0 and det 10
        ' gives index 9. Indices 10 to 12 are the three column-heading lines of the geometry
        ' table.
        Dim UtIndSek As String() = {
            "Rectangular cross section.............@",
            "T cross section...............................................@",
            "L cross section...............................................@",
            "sofa cross section............................................@",
            "Octagon cross section.........................................@",
            "I cross section...............................................@",
            "Slab strip cross section......................................@",
            "Trough cross section..........................................@",
            "Cross section.................................................@",
            "I cross section delta bf......................................@",
            "                     Top....................... Bottom................",
            "Line Section ....... bw     h     bf   t    ts    h      bf   t    ts   nexc",
            " no   no   xkrd typ   mm    mm    mm   mm   mm    mm     mm   mm   mm    mm"
            }

        Dim UtIndSek_swe As String() = {
            "Rektangulärt tvärsnitt..........@",
            "T-tvärsnitt.............................................@",
            "Kantbalk................................................@",
            "Soff balk...............................................@",
            "Åttakantig..............................................@",
            "I-tvärsnitt.............................................@",
            "Plattstrimla............................................@",
            "Tråg sektion............................................@",
            "Plattbalk...............................................@",
            "I-tvärsnitt med delta bf................................@",
            "                     Ök........................ Uk.........................",
            "Linj Sektion ......   bw    h     bf   t    ts    h      bf    t   ts   nexc",
            " nr   nr   xkrd typ   mm    mm    mm   mm   mm    mm     mm   mm   mm    mm"
            }

        Dim UtIndSek_lingo As String()
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            UtIndSek_lingo = UtIndSek_swe
        Else
            UtIndSek_lingo = UtIndSek
        End If

        basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(0, 0, enumEnvelope.max,
                                                            det, _
                                                            mat, _
                                                            LNexcTopp)

        ' Variabler per balk
        basCyraDex.cyraDex.doc.AddRows(2)
        ' det is 1-based and must lie between 1 and 10 to select one of the section-type titles.
        basCyraDex.cyraDex.doc.AddText(UtIndSek_lingo(det - 1))


        basCyraDex.cyraDex.doc.BeginTable(5)

        ' i is an Integer line identifier from Lines.All. It is passed to GetMatt, to Load and to
        ' clsLines.desc4, which gives the row label.
        For Each i In Lines.All

            ' Reportstd.omUtSnitt decides which sections get a row. With CurrentNoOfSections at 0
            ' the loop is empty and the table stays without rows.
            For se = 0 To CurrentNoOfSections - 1
                If basCyraDex.cyraDex.Construction.Reportstd.omUtSnitt(se) Then
                    ' The per-row call also returns the position l and passes enumEnvelope.min. It
                    ' refills det, mat and LNexcTopp for this line and section.
                    basCyraDex.cyraDex.Construction.Geometry.path.GetMatt(i, se, l,
                                                                        enumEnvelope.min,
                                                                        det, _
                                                                        mat, _
                                                                        LNexcTopp)
                    ' Reads bar data for the same line and section; of its outputs only abot is
                    ' printed, in the bottom h column.
                    basCyraDex.cyraDex.Construction.Geometry.path.Load(i, se, atop, abot, asmin, asmin, barno)

                    ' The three column-heading lines are written only when doc.PrintHeading(1)
                    ' returns True, not before every row.
                    If basCyraDex.cyraDex.doc.PrintHeading(1) Then
                        basCyraDex.cyraDex.doc.AddRows(1)
                        basCyraDex.cyraDex.doc.AddText(UtIndSek_lingo(10))
                        basCyraDex.cyraDex.doc.AddText(UtIndSek_lingo(11))
                        basCyraDex.cyraDex.doc.AddText(UtIndSek_lingo(12))

                    End If

                    ' Fourteen formats, values and heading columns line up. The columns map as: bw
                    ' to mat(2), h to mat(1), top bf, t and ts to mat(3)–mat(5), bottom h to abot,
                    ' bottom bf, t and ts to mat(6)–mat(8), and nexc to LNexcTopp. Lengths are
                    ' multiplied by 1000 and rounded to suit the mm headings, so a stored 0.35
                    ' prints as 350. Sections print 1-based as se + 1.
                    basCyraDex.cyraDex.doc.AddWrite(
                                    {"A", "I4", "F7.2", "I3", "I6", "I6", "I6", "I5", "I5", "I6", "I6", "I5", "I5", "I6"},
                                    {clsLines.desc4(i),
                                    se + 1,
                                    l,
                                    det,
                                    Math.Round(1000.0 * mat(2)),
                                    Math.Round(1000.0 * mat(1)),
                                    Math.Round(1000.0 * mat(3)),
                                    Math.Round(1000.0 * mat(4)),
                                    Math.Round(1000.0 * mat(5)),
                                    Math.Round(1000.0 * abot),
                                    Math.Round(1000.0 * mat(6)),
                                    Math.Round(1000.0 * mat(7)),
                                    Math.Round(1000.0 * mat(8)),
                                    Math.Round(LNexcTopp * 1000.0)})
                End If
            Next
        Next
        basCyraDex.cyraDex.doc.EndTable()

        ' if use foce from referance load cases for classifications
        If basCyraDex.cyraDex.Construction.Classification.Calc.Value Then
            ' Classification mode also prints the classification data and the reference bending
            ' forces before the scaled-up ones. Both bending force reports use
            ' CurrentReinforcment.Lines.ULSBending rather than the Lines argument, and both use a
            ' fixed English title.
            basCyraDex.cyraDex.Construction.Classification.Report()
            basCyraDex.cyraDex.Construction.ULSBending_Ref.force.Report(basCyraDex.cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, "ULS, Applied forces for bending design........................@")
        End If

        basCyraDex.cyraDex.Construction.ULSBending.force.Report(basCyraDex.cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, "ULS, Applied forces for bending design........................@")

        ' Shear input forces need shear lines and a True Valid(). In classification mode the
        ' reference forces come first.
        If Lines.ULSShear.Count > 0 And basCyraDex.cyraDex.Construction.ULSShear.Valid() Then
            If basCyraDex.cyraDex.Construction.Classification.Calc.Value Then
                basCyraDex.cyraDex.Construction.ULSShear_Ref.Report(Lines.ULSShear, CurrentNoOfSections)
            End If
            basCyraDex.cyraDex.Construction.ULSShear.Report(Lines.ULSShear, CurrentNoOfSections)
        End If

        ' Index 0 is the block title, 1 and 2 are the top and bottom crack-width limits, and 3 and
        ' 4 are the top and bottom crack control factors.
        Dim strChoices2 As String() = {"Parameters................................................@",
                                                     "Max crack witdh top................................ -.--  mm",
                                                     "Max crack width bottom............................. -.--  mm",
                                                     "Crack control factor top........................... -.--    ",
                                                     "Crack control factor bottom........................ -.--    "}

        Dim strChoices2swe As String() = {"Parameterar...............................................@",
                                                     "Max sprickbredd ök................................. -.--  mm",
                                                     "Max sprickbredd uk................................. -.--  mm",
                                                     "Spricksäkrehetsfaktor ök........................... -.--    ",
                                                     "Spricksäkrehetsfaktor uk........................... -.--    "}

        Dim strválbar2 As String()

        If (clsfrm.CurrentLanguage = enumLanguage.Sv) Then strválbar2 = strChoices2swe Else strválbar2 = strChoices2
        ' Crack-width parameters appear only with SLS lines and a valid crack-width object. Widths
        ' are multiplied by 1000, so a limit of 0.0002 prints as 0.20 under mm, while the factors
        ' print unscaled.
        If Lines.SLSBending.Count > 0 And basCyraDex.cyraDex.Construction.SLSCrackWidth.Valid() Then
            basCyraDex.cyraDex.doc.BeginTable(5)
            basCyraDex.cyraDex.doc.AddRows(2)
            basCyraDex.cyraDex.doc.AddText(strválbar2(0))
            basCyraDex.cyraDex.doc.AddRows(1)
            basCyraDex.cyraDex.doc.AddWrite({"A", "T53", "F4.2"}, {strválbar2(1), DimConcreteSLS.wkmaxtop * 1000.0})
            basCyraDex.cyraDex.doc.AddWrite({"A", "T53", "F4.2"}, {strválbar2(2), DimConcreteSLS.wkmaxbottom * 1000.0})
            basCyraDex.cyraDex.doc.AddWrite({"A", "T53", "F4.2"}, {strválbar2(3), DimConcreteSLS.Zetatop})
            basCyraDex.cyraDex.doc.AddWrite({"A", "T53", "F4.2"}, {strválbar2(4), DimConcreteSLS.Zetabottom})
            basCyraDex.cyraDex.doc.EndTable()
        End If

        ' creep and forces for crack
        Dim strChoices3 As String() = {"SLS, Applied forces for crack control.........................@",
                                                     "Creep coefficient............................... --.--"}

        Dim strChoices3swe As String() = {"SLS, Snittkrafter för sprickkontroll.........................@",
                                                     "Kryptal......................................... --.--"}

        Dim strválbar3 As String()

        If (clsfrm.CurrentLanguage = enumLanguage.Sv) Then strválbar3 = strChoices3swe Else strválbar3 = strChoices3
        ' The crack-control block prints its creep coefficient Fieff and then its SLS forces
        ' inside one table. Nothing is passed as the second argument to Force.Report.
        If Lines.SLSBending.Count > 0 And basCyraDex.cyraDex.Construction.SLSCrackControl.Valid() Then
            basCyraDex.cyraDex.doc.BeginTable(5)
            basCyraDex.cyraDex.doc.AddRows(2)
            basCyraDex.cyraDex.doc.AddText(strválbar3(0))
            basCyraDex.cyraDex.doc.AddRows(1)
            basCyraDex.cyraDex.doc.AddWrite({"A", "T50", "F5.2"}, {strválbar3(1), basCyraDex.cyraDex.Construction.SLSCrackControl.Fieff.num})

            basCyraDex.cyraDex.Construction.SLSCrackControl.Force.Report(Lines.SLSBending, Nothing)
            basCyraDex.cyraDex.doc.EndTable()
        End If

        ' creep ang forces for crack width calculation
        Dim strChoices4 As String() = {"SLS, Applied forces for calculation of crack width............@",
                                                     "Creep coefficient............................... --.--"}

        Dim strChoices4swe As String() = {"SLS, Snittkrafter sprickvidd........................................@",
                                                     "Kryptal......................................... --.--"}

        Dim strválbar4 As String()

        If (clsfrm.CurrentLanguage = enumLanguage.Sv) Then strválbar4 = strChoices4swe Else strválbar4 = strChoices4
        ' Same layout as the crack-control block, but it prints the crack-width object's own Fieff
        ' and forces.
        If Lines.SLSBending.Count > 0 And basCyraDex.cyraDex.Construction.SLSCrackWidth.Valid() Then
            basCyraDex.cyraDex.doc.BeginTable(5)
            basCyraDex.cyraDex.doc.AddRows(2)
            basCyraDex.cyraDex.doc.AddText(strválbar4(0))
            basCyraDex.cyraDex.doc.AddRows(1)
            basCyraDex.cyraDex.doc.AddWrite({"A", "T50", "F5.2"}, {strválbar4(1), basCyraDex.cyraDex.Construction.SLSCrackWidth.Fieff.num})


            basCyraDex.cyraDex.Construction.SLSCrackWidth.Force.Report(Lines.SLSBending, Nothing)
            basCyraDex.cyraDex.doc.EndTable()
        End If

        ' Fatigue input uses the same count and Valid() conditions as the fatigue result in
        ' UtResConDes, but not the IncludeFatigue flag.
        If Lines.Fatigue.Count > 0 And basCyraDex.cyraDex.Construction.Fatigue.Valid() Then
            basCyraDex.cyraDex.Construction.Fatigue.Report(Lines.Fatigue, CurrentNoOfSections)
        End If
    End Sub

    Public Sub SetIndataParam()

    End Sub

    Public Sub GetIndataParam()

    End Sub

    Public Function Modifierad() As Boolean
        Return False
    End Function

    Public Function Modifierad_SetIndataParam() As Boolean
        If Modifierad() Then
            SetIndataParam()
            Return True
        Else
            Return False
        End If
    End Function


    ''' <summary>
    ''' Copies the five saved flags from My.Settings; in this class only the constructor calls it.
    ''' </summary>
    Private Sub GetSettings()
        IncludeULSBending = My.Settings.IncludeULSBending
        IncludeULSShear = My.Settings.IncludeULSShear
        IncludeSLSBending = My.Settings.IncludeSLSBending
        IncludeSLSCrackControl = My.Settings.IncludeSLSCrackControl
        IncludeFatigue = My.Settings.IncludeFatigue

    End Sub

    Private Sub SetSettings()
        My.Settings.IncludeULSBending = IncludeULSBending
        My.Settings.IncludeULSShear = IncludeULSShear
        My.Settings.IncludeSLSBending = IncludeSLSBending
        My.Settings.IncludeSLSCrackControl = IncludeSLSCrackControl
        My.Settings.IncludeFatigue = IncludeFatigue

        My.Settings.Save()
    End Sub

    Public Function omUtSnitt(iSnitt) As Boolean

        Return True
    End Function

End Class
