''' <summary>
''' The loads of the column checked (Pelare.Load): the roof area it carries (Tak_bx by Tak_by, m)
''' when Taklaster, the floor area (Bjl_bx by Bjl_by) when Bjalklagslaster, the width of wall it
''' takes wind from (Vind_bxby) with the form factors of pressure and suction, its distance from
''' the windward side, and the bracing: the roof bracing Stagn_Tak_bx by Stagn_Tak_by (the plan of
''' the hall) and the wind bracing of the wall (h/b, length, height).
''' </summary>
Public Class clsPelarLast
    Public Taklaster As New clsCheckJN(True)
    Public Bjalklagslaster As New clsCheckJN(False)
    Public Tak_bx As New clsFlyttal(0, 999.9, "#0.00")
    Public Tak_by As New clsFlyttal(0, 999.9, "#0.00")
    Public Bjl_bx As New clsFlyttal(0, 999.9, "#0.00")
    Public Bjl_by As New clsFlyttal(0, 999.9, "#0.00")
    Public Stagn_Tak_bx As New clsFlyttal(0.1, 999.9, "#0.00")
    Public Stagn_Tak_by As New clsFlyttal(0.1, 999.9, "#0.00")
    Public Stagn_Vind_hb As New clsFlyttal(0, 999.9, "#0.00")
    Public Stagn_Vind_bxby As New clsFlyttal(0, 999.9, "#0.00")
    Public Stagn_Vind_bz As New clsFlyttal(0, 999.9, "#0.00")
    Public Vind_Avstand_Lovart As New clsFlyttal(0, 999.9, "#0.00")
    Public Vind_bxby As New clsFlyttal(0, 999.9, "#0.00")
    Public FormfaktorVindTryck As New clsFlyttal(-9.9, 9.9, "#0.00")
    Public FormfaktorVindSug As New clsFlyttal(-9.9, 9.9, "#0.00")

    ''' <summary>
    ''' The loads on column szPelarId (none chosen: Nothing) in the report: its length and
    ''' buckling case, then the roof and floor areas it carries, or with bVind the wind it takes.
    ''' szRubrik "J" writes the heading first.
    ''' </summary>
    Public Sub Report(ByVal szPelarId As String, ByVal bVind As Boolean, ByVal Pelare As clsColumn_bas, ByVal szRubrik As String)
        With cyraDex.Doc
            If szRubrik = "J" Then
                .AddRows(2)
                If szPelarId = Nothing Then
                    .AddRub("Laster, ingen pelare vald...................................@")
                Else
                    .AddRub("Laster på pelare " & szPelarId & "...........................................@")
                End If
            End If
            .AddRows(1)
            .AddWrite({"A", "T56", "A"}, "Halltyp............................................... ", Pelare.Halltyp.Value)
            .AddWrite({"A", "T56", "A", "A"}, "Taklutning............................................ ", Pelare.Taklutning.Lista.text, " grader")
            .AddWrite({"A", "T56", "F6.2", "A"}, "Pelarens längd........................................ ", Pelare.Langd.num, " m")
            .AddWrite({"A", "T56", "A"}, "Eulerfall............................................. ", Pelare.Euler.text)
            If bVind Then
                .AddWrite({"A", "T56", "F6.2", "A"}, "Avstånd till lovartsidan.............................. ", Vind_Avstand_Lovart.num, " m")
                .AddWrite({"A", "T56", "F6.2", "A"}, "Vindbredd............................................. ", Vind_bxby.num, " m")
                .AddWrite({"A", "T56", "F6.2"}, "Formfaktor tryck...................................... ", FormfaktorVindTryck.num)
                .AddWrite({"A", "T56", "F6.2"}, "Formfaktor sug........................................ ", FormfaktorVindSug.num)
                ' Form factor times width: the wind per metre of column per kN/m² of velocity pressure.
                .AddWrite({"A", "T56", "F6.2", "A"}, "Vindlast tryck per m pelare........................... ", FormfaktorVindTryck.num * Vind_bxby.num, " · qp kN/m")
                .AddWrite({"A", "T56", "F6.2", "A"}, "Vindlast sug per m pelare............................. ", FormfaktorVindSug.num * Vind_bxby.num, " · qp kN/m")
            Else
                .AddWrite({"A", "T56", "A"}, "Taklaster............................................. ", Taklaster.cValueJN)
                If Taklaster.Value Then
                    .AddWrite({"A", "T56", "F6.2", "A", "F6.2", "A"}, "Takets bredd x djup................................... ", Tak_bx.num, " x", Tak_by.num, " m")
                    .AddWrite({"A", "T56", "F6.2", "A"}, "Takyta på pelaren..................................... ", Tak_bx.num * Tak_by.num, " m²")
                End If
                .AddWrite({"A", "T56", "A"}, "Bjälklagslaster....................................... ", Bjalklagslaster.cValueJN)
                If Bjalklagslaster.Value Then
                    .AddWrite({"A", "T56", "F6.2", "A", "F6.2", "A"}, "Bjälklagets bredd x djup.............................. ", Bjl_bx.num, " x", Bjl_by.num, " m")
                    .AddWrite({"A", "T56", "F6.2", "A"}, "Bjälklagsyta på pelaren............................... ", Bjl_bx.num * Bjl_by.num, " m²")
                End If
            End If
        End With
    End Sub
End Class
