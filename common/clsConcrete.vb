''' <summary>
''' The concrete of a section: the chosen class (clsBetong: items, Index, Desc, fck, the special
''' concrete NonStd) and its Eurocode 2 values in MPa, by table 3.1 for a standard class and from
''' NonStd (fcck, fctk, Eck [GPa], ecu [‰]) for "Special". The design values follow the shared
''' design situation: γc 1.5 (persistent), 1.2 (accidental), 1.0 (SLS); Ecd = Ecm/γcE with γcE 1.2
''' in the ultimate states; αcc = αct = 1.0.
''' </summary>
Public Class clsConcrete
    Inherits clsBetong

    ''' <summary>Resultant [MN] of the stress block of the last Block call.</summary>
    Private m_Fc As Double
    Public Function Fc() As Double
        Return m_Fc
    End Function
    ''' <summary>Depth of that resultant from the compressed edge, as a part of x.</summary>
    Public beta As Single

    Private ReadOnly Property fckEff() As Single
        Get
            If isNonStd() Then Return NonStd.fcc.num
            Return fck
        End Get
    End Property

    Private ReadOnly Property gammac() As Single
        Get
            Select Case clsDesignsituation.meDesignsituation
                Case enumDesignsituation.SLS : Return 1.0
                Case enumDesignsituation.Accidental : Return 1.2
                Case Else : Return 1.5
            End Select
        End Get
    End Property

    Public ReadOnly Property fctm() As Single
        Get
            If isNonStd() Then Return NonStd.fct.num / 0.7
            If fckEff <= 50 Then Return 0.3 * fckEff ^ (2 / 3)
            Return 2.12 * Math.Log(1 + (fckEff + 8) / 10)
        End Get
    End Property

    Public ReadOnly Property fctk005() As Single
        Get
            If isNonStd() Then Return NonStd.fct.num
            Return 0.7 * fctm
        End Get
    End Property

    Public ReadOnly Property Ecm() As Single
        Get
            If isNonStd() Then Return NonStd.Eck.num * 1000
            Return 22000 * ((fckEff + 8) / 10) ^ 0.3
        End Get
    End Property

    ''' <summary>Ultimate compressive strain εcu (0.0035 up to C50/60).</summary>
    Public ReadOnly Property ecu1() As Single
        Get
            If isNonStd() Then Return NonStd.ecu.num / 1000
            If fckEff <= 50 Then Return 0.0035
            Return (2.6 + 35 * ((90 - fckEff) / 100) ^ 4) / 1000
        End Get
    End Property

    Public ReadOnly Property fcd() As Single
        Get
            Return fckEff / gammac
        End Get
    End Property

    Public ReadOnly Property fctd() As Single
        Get
            Return fctk005 / gammac
        End Get
    End Property

    Public ReadOnly Property Ecd() As Single
        Get
            If clsDesignsituation.meDesignsituation = enumDesignsituation.SLS Then Return Ecm
            Return Ecm / 1.2
        End Get
    End Property

    ''' <summary>Coefficient CRd,c of the shear capacity without shear reinforcement, Ec2 6.2.2 (1): 0.18/γc.</summary>
    Public Function Crdc() As Single
        Return 0.18 / gammac
    End Function

    ''' <summary>
    ''' Fatigue design compressive strength [MPa], Ec2 6.8.7 (6.76): fcd,fat = k1·βcc(t0)·fcd·(1 − fck/250),
    ''' k1 = 0.85, βcc(t0) = 1 (first load at 28 days or later).
    ''' </summary>
    Public Function fcdfat() As Single
        Return 0.85! * fcd * (1 - fckEff / 250)
    End Function

    ''' <summary>
    ''' Node stress limit [MPa] of Ec2 6.5.4 (6.60): ν'·fcd with ν' = 1 − fck/250 (k1 = 1.0, no
    ''' tie anchored in the node).
    ''' </summary>
    Public Function SigmaRdMax() As Single
        Return (1 - fckEff / 250) * fcd
    End Function

    ''' <summary>Node stress limit [MPa] of Ec2 6.5.4 (5), triaxial compression: k4·ν'·fcd, k4 = 3.0.</summary>
    Public Function SigmaRdMax_k4() As Single
        Return 3.0! * SigmaRdMax()
    End Function

    ''' <summary>
    ''' The rectangular stress block of Ec2 3.1.7 (3) for the compression depth x [m] of Section:
    ''' height λx, stress η·fcd, over the width getbw(z) at the depth z from the compressed edge.
    ''' Sets Fc and beta.
    ''' </summary>
    Public Sub Block(ByVal x As Single, ByVal Section As clsSection)
        Const NSTEG As Integer = 100
        Dim lambda As Single = 0.8
        Dim eta As Single = 1.0
        If fckEff > 50 Then
            lambda = 0.8 - (fckEff - 50) / 400
            eta = 1.0 - (fckEff - 50) / 200
        End If
        Dim dz As Single = lambda * x / NSTEG
        Dim A, Az, z, b As Double
        For i As Integer = 1 To NSTEG
            z = (i - 0.5) * dz
            b = Section.getbw(CSng(z))
            A += b * dz
            Az += b * dz * z
        Next
        m_Fc = eta * fcd * A
        If A > 0 And x > 0 Then beta = CSng(Az / A / x) Else beta = lambda / 2
    End Sub

    ''' <summary>The class (clsBetong) and the special concrete's values.</summary>
    Public Shadows Sub GetIndataParam()
        MyBase.GetIndataParam()
        NonStd.GetIndataParam()
    End Sub

    Public Shadows Sub SetIndataParam()
        MyBase.SetIndataParam()
        NonStd.SetIndataParam()
    End Sub
End Class
