''' <summary>
''' The diagrams of the frame (clsGraphics_Frame): N, V and M along each bar for the ULS
''' combination shown (clsLoadCombFile.ULS_base_1) and the deflection for the SLS combination
''' (SLS_base_1), in Antalsnitt sections from j to k. Bars are one-based; the curves of a bar are
''' kept until Update.
''' </summary>
Public Class clsSnittKrafter
    ''' <summary>Sections along a bar, 0 to Antalsnitt - 1 in the curves.</summary>
    Public ReadOnly Antalsnitt As Integer = 21

    ''' <summary>One bar's curves: x (m), four moment curves (MOMEXT's columns), the greatest and
    ''' least shear and axial force, deflection w across and u along the bar (mm).</summary>
    Private Class clsKurvor
        Public x() As Single
        Public M(4)() As Single
        Public V(2)() As Single
        Public N(2)() As Single
        Public w() As Single
        Public u() As Single
    End Class
    Private m_Kurvor As New Dictionary(Of Integer, clsKurvor)
    Private m_Def As New Dictionary(Of Integer, clsKurvor)

    ''' <summary>Drops the curves, after a calculation or when another combination is chosen.</summary>
    Public Sub Update()
        m_Kurvor.Clear()
        m_Def.Clear()
    End Sub

    ''' <summary>N, V and M of bar i for the ULS combination shown.</summary>
    Public Sub GenNMVVektor(ByVal i As Integer, ByVal lengd As Single)
        If m_Kurvor.ContainsKey(i) Then Exit Sub
        Dim k As New clsKurvor
        k.x = clsElementSectionForces.Sektioner(lengd, Antalsnitt - 1)
        For p As Integer = 1 To 4
            k.M(p) = New Single(Antalsnitt - 1) {}
        Next
        For p As Integer = 1 To 2
            k.V(p) = New Single(Antalsnitt - 1) {}
            k.N(p) = New Single(Antalsnitt - 1) {}
        Next
        For Each lf As clsElementSectionForces.clsLastfall In clsFrame.SectionForces.GetLastfall(i, clsLoadCombFile.ULS_base_1)
            For s As Integer = 0 To Antalsnitt - 1
                Dim N, V, M As Single
                clsElementSectionForces.Snitt(lf, k.x(s), N, V, M)
                N *= lf.Faktor : V *= lf.Faktor : M *= lf.Faktor
                For p As Integer = 1 To 4
                    If clsElementSectionForces.MedIKolumn(lf, p) Then k.M(p)(s) += M
                Next
                If Not lf.Fri Or V > 0 Then k.V(1)(s) += V
                If Not lf.Fri Or V < 0 Then k.V(2)(s) += V
                If Not lf.Fri Or N > 0 Then k.N(1)(s) += N
                If Not lf.Fri Or N < 0 Then k.N(2)(s) += N
            Next
        Next
        m_Kurvor(i) = k
    End Sub

    ''' <summary>Moment curve iDel (1 to 4) of bar i: x in m and M in kNm.</summary>
    Public Sub GetMx(ByVal i As Integer, ByVal iDel As Integer, ByRef xsnitt() As Single, ByRef zsnitt() As Single)
        Dim k As clsKurvor = m_Kurvor(i)
        For s As Integer = 0 To Antalsnitt - 1
            xsnitt(s) = k.x(s)
            zsnitt(s) = k.M(iDel)(s)
        Next
    End Sub

    ''' <summary>Shear curve iDel of bar i, 1 the greatest and 2 the least: x in m and V in kN.</summary>
    Public Sub GetVx(ByVal i As Integer, ByVal iDel As Integer, ByRef xsnitt() As Single, ByRef zsnitt() As Single)
        Dim k As clsKurvor = m_Kurvor(i)
        For s As Integer = 0 To Antalsnitt - 1
            xsnitt(s) = k.x(s)
            zsnitt(s) = k.V(iDel)(s)
        Next
    End Sub

    ''' <summary>The deflection of bar i for the SLS combination shown, chord included.</summary>
    Public Sub Generera(ByVal i As Integer, ByVal lengd As Single)
        If m_Def.ContainsKey(i) Then Exit Sub
        Dim k As New clsKurvor
        k.x = clsElementSectionForces.Sektioner(lengd, Antalsnitt - 1)
        k.w = clsFrame.SectionForces.Deformation(i, clsLoadCombFile.SLS_base_1, k.x, True, k.u)
        For s As Integer = 0 To Antalsnitt - 1
            k.w(s) *= 1000
            k.u(s) *= 1000
        Next
        m_Def(i) = k
    End Sub

    ''' <summary>Makes sure the deflection of bar i is there for GetDefxRam.</summary>
    Public Sub GenDefxVektor(ByVal i As Integer, ByVal lengd As Single)
        Generera(i, lengd)
    End Sub

    ''' <summary>
    ''' The displaced bar i on the paper: x is the section's place times xyscale plus the
    ''' displacement along the bar times the deflection scale defscale, z the deflection in mm.
    ''' </summary>
    Public Sub GetDefxRam(ByVal i As Integer, ByVal xyscale As Single, ByVal defscale As Single, ByRef xsnitt() As Single, ByRef zsnitt() As Single)
        Dim k As clsKurvor = m_Def(i)
        For s As Integer = 0 To Antalsnitt - 1
            xsnitt(s) = k.x(s) * xyscale + k.u(s) * defscale
            zsnitt(s) = k.w(s)
        Next
    End Sub

    ''' <summary>The extremes over all bars: N, V and M of the ULS combination and the greatest deflection (mm) of the SLS one.</summary>
    Public Sub GetMaxNVMBalk(ByRef Nmax As Single, ByRef Nmin As Single, ByRef Vmax As Single, ByRef Vmin As Single,
                             ByRef Mmax As Single, ByRef Mmin As Single, ByRef Defmax As Single)
        Nmax = 0 : Nmin = 0 : Vmax = 0 : Vmin = 0 : Mmax = 0 : Mmin = 0 : Defmax = 0
        For i As Integer = 1 To clsStangFile.Lista.Count
            Dim lengd As Single = cyraDex.Construction.GetStangLengd(clsStangFile.Lista(i - 1))
            GenNMVVektor(i, lengd)
            Generera(i, lengd)
            Dim k As clsKurvor = m_Kurvor(i)
            For s As Integer = 0 To Antalsnitt - 1
                For p As Integer = 1 To 4
                    Mmax = Math.Max(Mmax, k.M(p)(s))
                    Mmin = Math.Min(Mmin, k.M(p)(s))
                Next
                Vmax = Math.Max(Vmax, k.V(1)(s))
                Vmin = Math.Min(Vmin, k.V(2)(s))
                Nmax = Math.Max(Nmax, k.N(1)(s))
                Nmin = Math.Min(Nmin, k.N(2)(s))
                Defmax = Math.Max(Defmax, Math.Abs(m_Def(i).w(s)))
            Next
        Next
    End Sub
End Class
