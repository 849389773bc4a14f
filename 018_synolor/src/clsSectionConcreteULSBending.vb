' Holds the loads, lever arm, stresses and resisting moment of one bending check so that they can
' be passed around and printed. SetData fills the main values in one call and Clear zeroes them
' between cases. debugprinthead and debugprint write a tab-separated table to the debug output.
Imports System.Math

Public Class clsSectionConcreteULSBending
    Public MEd As Single, NEd As Single, z As Single, alpha As Single, beta As Single,
    Fc As Single, dc As Single, Sigmac As Single, Areac As Single,
    dt As Single, Sigmat As Single, Areat As Single,
    MRi As Single, Fst As Single, RebarStatusCode As enumRebarStatusCode
    Public sigma As Single
    Public n As Single, m As Single, omega As Single
    Public acfcd As Single, th As Single
    ''' <summary>
    ''' Leaves n, m, omega, acfcd, th and RebarStatusCode untouched.
    ''' </summary>
    Public Sub Clear()
        MEd = 0 : NEd = 0
        z = 0 : alpha = 0 : beta = 0
        Fc = 0 : dc = 0 : Sigmac = 0 : Areac = 0
        dt = 0 : Sigmat = 0 : Areat = 0
        MRi = 0 : Fst = 0
        sigma = 0
    End Sub
    Public Sub SetData(ByVal NEd As Single, ByVal MEd As Single, ByVal z As Single, ByVal beta As Single, ByVal Fc As Single, ByVal dc As Single, ByVal Sigmac As Single, ByVal dt As Single, ByVal Sigmat As Single, ByVal MRi As Single, ByVal Fst As Single)
        Me.NEd = NEd
        Me.MEd = MEd
        Me.z = z
        Me.beta = beta
        Me.Fc = Fc
        Me.acfcd = acfcd
        Me.dc = dc
        Me.Sigmac = Sigmac
        Me.dt = dt
        Me.Sigmat = Sigmat
        Me.MRi = MRi
        Me.Fst = Fst
    End Sub
    ''' <summary>
    ''' NEd and MEd are multiplied by 1000, and Areat by 1e6, before rounding.
    ''' </summary>
    Public Sub debugprint()
        Debug.Print(Round(NEd * 1000) & vbTab &
        Round(MEd * 1000) & vbTab &
        Round(z, 3) & vbTab &
        Round(Fc, 3) & vbTab &
        Round(Fst, 3) & vbTab &
        Round(Sigmat) & vbTab &
        Round(Areat * 1000000.0) & vbTab &
        Round(sigma, 1) & vbTab &
        Round(n, 2) & vbTab &
        Round(m, 2) & vbTab &
        Round(omega, 2) & vbTab &
        Round(th, 2))
    End Sub
    Public Sub debugprinthead()
        Debug.Print("NEd" & vbTab &
        "MEd" & vbTab &
        "z" & vbTab &
        "Fc" & vbTab &
        "Fst" & vbTab &
        "Sigmat" & vbTab &
        "Area" & vbTab &
        "sigma" & vbTab &
        "n" & vbTab &
        "m" & vbTab &
        "omega")
    End Sub

End Class
