Imports Xunit
Imports synolor

' The model is reached through the module variable cyraDex, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class CalcTests

    ''' <summary>A new model as Sub main makes it, with one load row, recalculated.</summary>
    Friend Shared Function NyModell(ByVal sLast As String, ByVal Px As Single, ByVal Py As Single, ByVal Pz As Single, Optional ByVal PlusHojd As Single = 17.2!) As clsEc102
        cyraDex = New clscaeApp
        Dim c As clsEc102 = cyraDex.Construction
        With c.Lasteffekt.Snittkrafter
            .Antal = 1
            .Current = 0
            .LastText = sLast
            .EnvelopText = "Perm"
            .PlusHojd = PlusHojd
            .Px = Px : .Py = Py : .Pz = Pz
        End With
        c.Modifierad()
        Return c
    End Function

    Friend Shared Function Rad(ByVal c As clsEc102, ByVal e As enumSnittkraftTyp) As Single()
        Dim F(5) As Single
        c.Lasteffekt.LastKomb.GetResult(e, F)
        Return Array.ConvertAll(F, Function(x) CSng(Math.Round(x, 2)))
    End Function

    <Fact>
    Public Sub KombineringMedLagerfriktion()
        ' ULS_Ba at the start levels (section +12,2, bearing +17,2): dead load 1,35/1,00 with the
        ' bearing friction Px and its moment over the 5 m lever.
        Dim c As clsEc102 = NyModell("Egentyngd_a", 0, 0, 100)
        Assert.Equal({10.8!, -2.7!, 0, -60.75!, 135, 0}, Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz))
        Assert.Equal({8, -2, 0, -45, 100, 0}, Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Min_Pz))
        c = NyModell("Egentyngd_a", 10, 0, 100)
        Assert.Equal(24, CInt(Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz)(0)))
        Assert.Equal(-128, CInt(Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz)(3)))
    End Sub

    <Fact>
    Public Sub LastkombinationsListaOchSnittniva()
        Dim c As clsEc102 = NyModell("Egentyngd_a", 0, 0, 100)
        c.Lasteffekt.LastKomb.Comb.Lista.Index = clsLoadCombBridge.enumLastKombLista.eLastKombLista_SLS_QP
        c.Modifierad()
        Assert.Equal(100, Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz)(4))

        ' Py 10 at 2,8 m above the section: 28 kNm less the inclination teta_y * 2,8 * Pz.
        c = NyModell("Egentyngd_a", 0, 10, 100)
        c.Lasteffekt.Snittkrafter.AktuellPlusHojd.num = 14.4!
        c.Modifierad()
        Assert.Equal(28 - 0.004! * 2.8! * 100, Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Min_Pz)(1), 2)

        ' A load below the section level is left out.
        c = NyModell("Egentyngd_a", 0, 0, 100, 10)
        Assert.Equal(New Single(5) {}, Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz))
    End Sub

    <Fact>
    Public Sub HuvudlastAvstangdTarBortTrafiken()
        Dim c As clsEc102 = NyModell("Trafik_LM1_TS", 0, 0, 100)
        Assert.Equal(112.5!, Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz)(4))
        ' Without group 1a the traffic still comes through group 2 with its own factor.
        c.Lasteffekt.LastKomb.Comb.HuvudLast_grp_1a = False
        c.Modifierad()
        Assert.Equal(84.38!, Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz)(4))
        c.Lasteffekt.LastKomb.Comb.HuvudLast_grp_1b = False
        c.Lasteffekt.LastKomb.Comb.HuvudLast_grp_2 = False
        c.Modifierad()
        Assert.Equal(0, Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz)(4))
    End Sub

    <Fact>
    Public Sub LagerfriktionSnedstallningAndraOrdningen()
        cyraDex = New clscaeApp
        Dim s As clsSnittKrafter = cyraDex.Construction.Lasteffekt.Snittkrafter
        ' Sliding bearing with PTFE: 13273 kN on 2 × 0,3318 m² gives 20 MPa, 1,2/30 + 0,005.
        Assert.Equal(0.045!, s.Lager.Friktion(13273), 3)
        s.Lager.Typ.Index = enumLagerTyp.eLagerTyp_Fast
        Assert.Equal(0, s.Lager.Friktion(13273))
        s.Lager.FriktionStd.Value = True
        Assert.Equal(0.05!, s.Lager.Friktion(13273))

        ' teta = 1/200 · alfa_h · alfa_m (Ec2 5.1): l 4 m gives alfa_h 1, m 4 gives sqrt(0,625).
        s.Snedstallning.PelarLangd.num = 4
        s.Snedstallning.AntalPelare.num = 4
        s.Snedstallning.Calc()
        Assert.Equal(0.005 * Math.Sqrt(0.625), s.Snedstallning.teta_x.num, 5)

        Dim md As clsMd2ordning = cyraDex.Construction.Lasteffekt.Md2ordning
        md.Metod.Index = 4
        Assert.Equal(150, md.MEd2ordnx_x(10000, 100, 100), 1)
        ' Ec2 5.8.7: M0Ed (1 + c0/c / (NB/NEd - 1)) with the nominal stiffness of the chosen
        ' concrete class in NB; c0/c = pi²/12 for the triangular moment distribution.
        md.Metod.Index = 3
        md.Betong.Index = 1
        Dim M_C16 As Single = md.MEd2ordnx_x(10000, 100, 50)
        Assert.Equal(100 * (1 + Math.PI ^ 2 / 12 / (md.NB_x_x / 10000 - 1)), M_C16, 2)
        md.Betong.Index = 8
        Assert.NotEqual(M_C16, md.MEd2ordnx_x(10000, 100, 50))
    End Sub

End Class
