''' <summary>
''' Writes the input-data part of a two-axis report. It starts with material data from UTMTR and
''' UtMatrlSLS. Next it writes force and reinforcement-area tables, one for each of the two load
''' states, covering sections 1 to lAntalSnitt, with values taken from cyraDex.Construction. Then it
''' writes the cross-section report and closes with the crack and creep parameters.
''' ResArmeringsAreaYZ runs only after both area tables are written.
''' </summary>
Module basUtIndata2ax_Ec2
    Public Sub UtIndata2ax(ByRef lAntalSnitt As Integer, ByRef SFAKT As Single, ByRef MB As String, ByRef CKHOK As Single, ByRef CKHUK As Single, ByRef CDMAX As Single, ByRef FBTG() As Single, ByRef FBTG0() As Single, ByRef ARMBET() As String, ByRef FYK() As Single, ByRef FI() As Single, ByRef kt As Single, ByRef ECS As Single, ByRef FIEFF As Single, ByRef SRMMAX As Single, ByRef ZetaOk As Single, ByRef ZetaUk As Single, ByRef WKMAXOK As Single, ByRef WKMAXUK As Single)
        Dim iSN As Integer
        Dim strTitle As String
        Dim strHead() As String
        Dim strParameter() As String
        Dim BRABRO As Integer
        Dim BERTYP As Integer
        Dim MCNUM As Integer
        Dim lSkriv1 As Boolean
        Dim NED As Single
        Dim MEDY As Single
        Dim MEDZ As Single
        Dim Aok1 As Single
        Dim Auk1 As Single

        BERTYP = 4
        BRABRO = 9

        strTitle = "Indata........................................................"
        cyraDex.Doc.AddText(strTitle)

        ' Beam sections pass "B" and 3 to UTMTR, and all others pass "P" and 2. MCNUM is passed
        ' ByRef to UTMTR first, so UtMatrlSLS receives whatever value UTMTR leaves in it.
        If cyraDex.Construction.Tvarsnitt.Balk Then
            Call UTMTR(SFAKT, MB, "B", CKHOK, CKHUK, CDMAX, FBTG, 3, ARMBET, FYK, FI, MCNUM)
        Else
            Call UTMTR(SFAKT, MB, "P", CKHOK, CKHUK, CDMAX, FBTG, 2, ARMBET, FYK, FI, MCNUM)
        End If

        Call UtMatrlSLS(FBTG0, MCNUM)

        ' Entries 0 and 1 are the titles for BERTYP 2 and 3. Entries 2 and 3 are the column
        ' heading lines.
        strHead = {"Snittkrafter/armeringsmängd bruksstadie.....................@", _
                   "Snittkrafter/armeringsmängd brottstadie.....................@", _
                   "Snitt    NEd      MEdy     MEdz     Asok     Asuk", _
                   " nr       kN      kNm      kNm      mm2      mm"}

        ' By the titles, BERTYP 2 is the serviceability state and 3 is the ultimate state. Each
        ' pass opens and closes its own table.
        For BERTYP = 2 To 3
            ' The title is written once per table, on the first section with nonzero forces. If
            ' every section is zero, the table gets no title and no rows.
            lSkriv1 = True
            cyraDex.Doc.BeginTable(5)
            For iSN = 1 To lAntalSnitt
                Call cyraDex.Construction.SnittKrafter2ax(iSN, BERTYP, NED, MEDY, MEDZ, "LOAD")
                Call cyraDex.Construction.ArmeringsAreaYZ.ArmeringsArea2ax(iSN, BERTYP, Aok1, Auk1, "LOAD")
                ' A section is printed if any one of the three forces exceeds 1e-6 in magnitude.
                If Math.Abs(NED) > 0.000001 Or Math.Abs(MEDY) > 0.000001 Or Math.Abs(MEDZ) > 0.000001 Then
                    If lSkriv1 Then
                        If BERTYP = 2 Then
                            cyraDex.Doc.AddRows(2)
                            cyraDex.Doc.AddText(strHead(0))
                        ElseIf BERTYP = 3 Then
                            cyraDex.Doc.AddRows(2)
                            cyraDex.Doc.AddText(strHead(1))
                        End If
                        lSkriv1 = False
                    End If

                    ' PrintHeading(1) decides when the two column heading lines are written again.
                    If cyraDex.Doc.PrintHeading(1) Then
                        cyraDex.Doc.AddRows(1)
                        cyraDex.Doc.AddText(strHead(2))
                        cyraDex.Doc.AddText(strHead(3))
                    End If

                    ' The factors convert to the printed units: forces times 1000 and areas times
                    ' 1e6. For example, NED 0.25 prints as 250.0 and Aok1 0.0005 prints as 500.
                    cyraDex.Doc.AddWrite(New String() {"I3", "1X", "F9.1", "F9.1", "F9.1", "1X", "F9.0", "F9.0"}, _
                                         New Object() {iSN, NED * 1000.0, MEDY * 1000.0, MEDZ * 1000.0, Aok1 * 1000000.0, _
                                                       Auk1 * 1000000.0})
                End If
            Next iSN
            cyraDex.Doc.EndTable()

        Next BERTYP

        Call cyraDex.Construction.ArmeringsAreaYZ.ResArmeringsAreaYZ()

        cyraDex.Doc.BeginTable(5)
        cyraDex.Construction.Tvarsnitt.Report()
        cyraDex.Doc.EndTable()

        strParameter = {"Parametrar................................................@", _
                        "Faktor...........................................kt --.--  ", _
                        "Spricksäkerhetsfaktor ök.......................zeta --.--  ", _
                        "Spricksäkerhetsfaktor uk................. .....zeta --.--  ", _
                        "Effektivt kryptal.................................. --.--  ", _
                        "Krympning.......................................ecs --.-- prom"}

        cyraDex.Doc.AddRows(2)

        cyraDex.Doc.AddText(strParameter(0))
        cyraDex.Doc.AddRows(1)
        ' Each line places the label, tabs to column 53 and prints the value as F5.2. ECS is
        ' multiplied by 1000 to show per mille, so 0.0003 prints as 0.30.
        cyraDex.Doc.AddWrite(New String() {"A", "T53", "F5.2"}, New Object() {strParameter(1), kt})
        cyraDex.Doc.AddWrite(New String() {"A", "T53", "F5.2"}, New Object() {strParameter(2), ZetaOk})
        cyraDex.Doc.AddWrite(New String() {"A", "T53", "F5.2"}, New Object() {strParameter(3), ZetaUk})

        cyraDex.Doc.AddWrite(New String() {"A", "T53", "F5.2"}, New Object() {strParameter(4), FIEFF})
        cyraDex.Doc.AddWrite(New String() {"A", "T53", "F5.2"}, New Object() {strParameter(5), ECS * 1000.0})

    End Sub
End Module
