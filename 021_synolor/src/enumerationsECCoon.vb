''' <summary>
''' Named option sets for the calculation; each member takes its position from 0 as its value unless
''' one is given explicitly.
''' </summary>
Public Enum enumLagerTyp
    eLagerTyp_Fast
    eLagerTyp_Ensidigt
    eLagerTyp_Allsidigt
End Enum

''' <summary>
''' Laster.
''' </summary>
Public Enum enumLaster
    eEgentyngd_bpl
    eEgentyngd_jord
    eOverlast_bpl
    eGrundtryck

End Enum

Public Enum enumMetod
    eMetod_Inget_tillaggsmoment
    eMetod_5_procent_tilläggsmoment
    eMetod_10_procent_tilläggsmoment
    eMetod_Enligt_Ec_2_587
    eMetod_Enligt_Ec_2_ekv_528
End Enum


''' <summary>
''' Snittkrafter.
''' </summary>
Public Enum enumSnittkraft
    eSnittKraft_Px
    eSnittKraft_Mx
    eSnittKraft_Py
    eSnittKraft_My
    eSnittKraft_Pz
    eSnittKraft_Mz
End Enum

''' <summary>
''' Max/min.
''' </summary>
Public Enum enumSnittkraftTyp
    ''' <summary>
    ''' The seven Max members take 0 to 6 and the seven Min members take 7 to 13, so
    ''' eSnittKraftTyp_Min_Px is 7.
    ''' </summary>
    eSnittKraftTyp_Max_Px
    eSnittKraftTyp_Max_Py
    eSnittKraftTyp_Max_Pz
    eSnittKraftTyp_Max_M_k1
    eSnittKraftTyp_Max_M_k2
    eSnittKraftTyp_Max_M_k3
    eSnittKraftTyp_Max_M_k4
    eSnittKraftTyp_Min_Px
    eSnittKraftTyp_Min_Py
    eSnittKraftTyp_Min_Pz
    eSnittKraftTyp_Min_M_k1
    eSnittKraftTyp_Min_M_k2
    eSnittKraftTyp_Min_M_k3
    eSnittKraftTyp_Min_M_k4
    ' Pålkrafter (caeEc702): Pz max/min, positiv/negativ riktning, 0..3 i rapportens kolumnordning.
    eSnittKraftTyp_Max_Pz_pos = 0
    eSnittKraftTyp_Max_Pz_neg = 1
    eSnittKraftTyp_Min_Pz_pos = 2
    eSnittKraftTyp_Min_Pz_neg = 3
    ''' <summary>
    ''' It also equals 3, so it compares equal to eSnittKraftTyp_Min_Pz_neg and
    ''' eSnittKraftTyp_Max_M_k1.
    ''' </summary>
    eSnittKraftTyp_Max_Mx_neg = 3
End Enum

Public Enum enumSnitt
    ''' <summary>
    ''' There are ten members, valued 0 to 9: the begin section, eight numbered sections, then the
    ''' end section.
    ''' </summary>
    eSnitt_bpl_beg
    eSnitt_Bpl_1
    eSnitt_bpl_2
    eSnitt_bpl_3
    eSnitt_bpl_4
    eSnitt_bpl_5
    eSnitt_bpl_6
    eSnitt_bpl_7
    eSnitt_bpl_8
    eSnitt_bpl_end
End Enum

''' <summary>
''' Enveloppering av en lastrad, i samma ordning som clsSnittKrafter.EnvelopTexter.
''' </summary>
Public Enum enumEnvelop
    envelop_perm
    envelop_max
    envelop_min
    envelop_var
    envelop_alter
End Enum
