''' <summary>
''' The results of the continuous beam as the frame program's readers ask for them (clsTravers,
''' clsSectionForcesSKV, clsTransferSectionForces): bar n is span n and node n the beam's node n,
''' both one-based; the values are those of the beam statics (clsBeam_bas).
''' </summary>
Public Class clsFrame
    Public Shared SectionForces As New clsElementSectionForces

    ''' <summary>The largest support reaction Rz (kN, upward) of node lKnut in combinations 1 to lNoLoadComb.</summary>
    Public Shared Function MaxRzUpplag(ByRef lNoLoadComb As Integer, ByRef lKnut As Integer) As Single
        MaxRzUpplag = 0
        For iLkb As Integer = 1 To Math.Min(lNoLoadComb, clsLoadCombFile.list.Count)
            Dim Rmax(), Rmin() As Single
            cyraDex.Construction.Kombinera(iLkb, clsBeam_bas.enumStorhet.eReaktion, Rmax, Rmin)
            If lKnut >= 1 And lKnut <= Rmax.Length Then MaxRzUpplag = If(iLkb = 1, Rmax(lKnut - 1), Math.Max(MaxRzUpplag, Rmax(lKnut - 1)))
        Next
    End Function

    ''' <summary>The smallest support reaction Rz (kN, upward) of node lKnut in combinations 1 to lNoLoadComb.</summary>
    Public Shared Function MinRzUpplag(ByRef lNoLoadComb As Integer, ByRef lKnut As Integer) As Single
        MinRzUpplag = 0
        For iLkb As Integer = 1 To Math.Min(lNoLoadComb, clsLoadCombFile.list.Count)
            Dim Rmax(), Rmin() As Single
            cyraDex.Construction.Kombinera(iLkb, clsBeam_bas.enumStorhet.eReaktion, Rmax, Rmin)
            If lKnut >= 1 And lKnut <= Rmin.Length Then MinRzUpplag = If(iLkb = 1, Rmin(lKnut - 1), Math.Min(MinRzUpplag, Rmin(lKnut - 1)))
        Next
    End Function
End Class

''' <summary>The section forces of the continuous beam's spans (bars) by combination.</summary>
Partial Public Class clsElementSectionForces
    ''' <summary>
    ''' The section forces of span lStang in combination lLkb (both one-based) in nSnitt sections
    ''' fx(1..nSnitt) from the left node: lTyp 3 the greatest (M1, N1, V1) and least (M2, N2, V2)
    ''' moment with the shear that goes with it, lTyp 2 the same for the shear. A free load case
    ''' counts where it makes the value larger or smaller. With lInit 0 the values are kept where
    ''' they are more extreme (an envelope of several combinations). N is 0 in a beam.
    ''' </summary>
    Public Sub GetSnittkrafter(ByRef lInit As Integer, ByVal lTyp As Integer, ByVal lStang As Integer, ByVal lLkb As Integer, ByVal nSnitt As Integer,
                               ByRef fx() As Single, ByRef M1() As Single, ByRef N1() As Single, ByRef V1() As Single,
                               ByRef M2() As Single, ByRef N2() As Single, ByRef V2() As Single)
        Dim beam As clsBeam = cyraDex.Construction
        Dim L As Single = clsNodeFile.List(lStang).x - clsNodeFile.List(lStang - 1).x
        Dim ist As Integer = If(lTyp = 2, 0, 1)
        For k As Integer = 1 To nSnitt
            Dim x As Single = If(nSnitt > 1, L * (k - 1) / (nSnitt - 1), 0)
            Dim Max(1), Min(1) As Single
            If beam.StatikOk Then
                For iLf As Integer = 0 To beam.Lastfall.Count - 1
                    Dim f As Single = beam.Faktor(lLkb, iLf)
                    If f = 0 Then Continue For
                    Dim M, V As Single
                    beam.Snitt(beam.Lastfall(iLf), lStang - 1, x, M, V)
                    Dim fv() As Single = {f * V, f * M}
                    If Not beam.Lastfall(iLf).Fri Or fv(ist) > 0 Then
                        Max(0) += fv(0) : Max(1) += fv(1)
                    End If
                    If Not beam.Lastfall(iLf).Fri Or fv(ist) < 0 Then
                        Min(0) += fv(0) : Min(1) += fv(1)
                    End If
                Next
            End If
            fx(k) = x
            If lInit <> 0 Or Max(ist) > If(lTyp = 2, V1(k), M1(k)) Then
                N1(k) = 0 : V1(k) = Max(0) : M1(k) = Max(1)
            End If
            If lInit <> 0 Or Min(ist) < If(lTyp = 2, V2(k), M2(k)) Then
                N2(k) = 0 : V2(k) = Min(0) : M2(k) = Min(1)
            End If
        Next
    End Sub
End Class
