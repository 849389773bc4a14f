' Supplies the partial factors for dead weight, surcharge on the bank, traffic load and earth
' pressure in the EQU, ULS and SLS checks. Every getter first moves comb to a load type and group
' with SetCurrentIndex, then reads one factor column of that row. A factor that is not above zero
' is replaced by a fixed default. Each read leaves comb pointing at the row it selected, so any
' code that relies on comb's current index must set it again after reading one of these
' properties.
Option Strict Off
Option Explicit On 
Public Class clsLastKomb
    '*-------------------------------------------------------------*
    '*                                                             *
    '* Lastkombinationer enligt Eurocode                           *
    '*                                                             *
    '*-------------------------------------------------------------*

    Public comb As clsLoadCombBridge

    '*Klass
    '*-----

    Public Sub New()
        ' comb starts without factors here; clsEc710.Initialize fills it later through
        ' comb.DefaultInput, and until then the getters below may fall back to their defaults.
        comb = New clsLoadCombBridge
    End Sub

    '** 
    ReadOnly Property Egentyngd_EQU_min() As Single
        Get
            ' SetCurrentIndex must come before the factor is read, because Last_Faktor_EQU_Min
            ' returns the value of whichever row is currently selected.
            comb.SetCurrentIndex(clsLoadType.enumStandard.eDeadweight, clsLoadCombBridge.enumGrupp.eGrupp_perm)
            ' A stored 0 cannot be told apart from an unset factor, so both give 0.9 here.
            If comb.Last_Faktor_EQU_Min > 0 Then
                Egentyngd_EQU_min = comb.Last_Faktor_EQU_Min
            Else
                Egentyngd_EQU_min = 0.9
            End If
        End Get
    End Property

    ReadOnly Property Overlast_EQU() As Single
        Get
            ' The surcharge is looked up in the variable group, while dead weight and earth
            ' pressure use the permanent group.
            comb.SetCurrentIndex(clsLoadType.enumStandard.Lastpabank, clsLoadCombBridge.enumGrupp.eGrupp_var)
            If comb.Last_Faktor_EQU_Max > 0 Then
                Overlast_EQU = comb.Last_Faktor_EQU_Max
            Else
                Overlast_EQU = 1
            End If
        End Get
    End Property

    ReadOnly Property NyttigLast_EQU() As Single
        Get
            comb.SetCurrentIndex(clsLoadType.enumStandard.Trafik_LM1_UDL, clsLoadCombBridge.enumGrupp.eGrupp_grp_1a)
            If comb.Last_Faktor_EQU_Max > 0 Then
                NyttigLast_EQU = comb.Last_Faktor_EQU_Max
            Else
                NyttigLast_EQU = 1
            End If
        End Get
    End Property

    ReadOnly Property Jordtryck_EQU() As Single
        Get
            comb.SetCurrentIndex(clsLoadType.enumStandard.Jordtryck_a, clsLoadCombBridge.enumGrupp.eGrupp_perm)
            If comb.Last_Faktor_EQU_Max > 0 Then
                Jordtryck_EQU = comb.Last_Faktor_EQU_Max
            Else
                Jordtryck_EQU = 1
            End If
        End Get
    End Property

    '** 
    ReadOnly Property Egentyngd_ULS() As Single
        Get
            comb.SetCurrentIndex(clsLoadType.enumStandard.eDeadweight, clsLoadCombBridge.enumGrupp.eGrupp_perm)
            If comb.Last_Faktor_ULS_Ba_Max > 0 Then
                Egentyngd_ULS = comb.Last_Faktor_ULS_Ba_Max
            Else
                Egentyngd_ULS = 1.35
            End If
        End Get
    End Property

    ReadOnly Property Overlast_ULS() As Single
        Get
            Dim overlast As Single
            overlast = 1.13
            ' Both branches below overwrite the 1.13 set above, so the property returns either the
            ' stored factor or 1.
            comb.SetCurrentIndex(clsLoadType.enumStandard.Lastpabank, clsLoadCombBridge.enumGrupp.eGrupp_var)
            If comb.Last_Faktor_ULS_Ba_Max > 0 Then
                overlast = comb.Last_Faktor_ULS_Ba_Max
            Else
                overlast = 1
            End If
            Return overlast

        End Get
    End Property

    ReadOnly Property Nyttiglast_ULS() As Single
        Get
            comb.SetCurrentIndex(clsLoadType.enumStandard.Trafik_LM1_UDL, clsLoadCombBridge.enumGrupp.eGrupp_grp_1a)
            ' Traffic reads the Bb_da2 column, while the other ULS factors in this class read the
            ' Ba column.
            If comb.Last_Faktor_ULS_Bb_da2_Max > 0 Then
                Nyttiglast_ULS = comb.Last_Faktor_ULS_Bb_da2_Max
            Else
                Nyttiglast_ULS = 1.5
            End If
        End Get
    End Property

    ReadOnly Property Jordtryck_ULS() As Single
        Get
            comb.SetCurrentIndex(clsLoadType.enumStandard.Jordtryck_a, clsLoadCombBridge.enumGrupp.eGrupp_perm)
            If comb.Last_Faktor_ULS_Ba_Max > 0 Then
                Jordtryck_ULS = comb.Last_Faktor_ULS_Ba_Max
            Else
                ' With no stored factor, earth pressure gets the product 1.35 × 1.05 = 1.4175.
                Jordtryck_ULS = 1.35 * 1.05
            End If
        End Get
    End Property

    '** 
    ReadOnly Property Egentyngd_SLS() As Single
        Get
            comb.SetCurrentIndex(clsLoadType.enumStandard.eDeadweight, clsLoadCombBridge.enumGrupp.eGrupp_perm)
            If comb.Last_Faktor_SLS_QP_Max > 0 Then
                Egentyngd_SLS = comb.Last_Faktor_SLS_QP_Max
            Else
                Egentyngd_SLS = 1
            End If
        End Get
    End Property

    ReadOnly Property Overlast_SLS() As Single
        Get
            comb.SetCurrentIndex(clsLoadType.enumStandard.Lastpabank, clsLoadCombBridge.enumGrupp.eGrupp_var)
            If comb.Last_Faktor_SLS_QP_Max > 0 Then
                Overlast_SLS = comb.Last_Faktor_SLS_QP_Max
            Else
                ' With no stored factor, the surcharge drops out of SLS entirely, because its
                ' default here is 0 and not 1.
                Overlast_SLS = 0
            End If
        End Get
    End Property

    ReadOnly Property Nyttiglast_SLS() As Single
        Get
            ' The SLS traffic factor is read from the variable group, while the EQU and ULS
            ' traffic factors use group 1a.
            comb.SetCurrentIndex(clsLoadType.enumStandard.Trafik_LM1_UDL, clsLoadCombBridge.enumGrupp.eGrupp_var)
            If comb.Last_Faktor_SLS_QP_Max > 0 Then
                Nyttiglast_SLS = comb.Last_Faktor_SLS_QP_Max
            Else
                Nyttiglast_SLS = 1
            End If
        End Get
    End Property

    ReadOnly Property Jordtryck_SLS() As Single
        Get
            comb.SetCurrentIndex(clsLoadType.enumStandard.Jordtryck_a, clsLoadCombBridge.enumGrupp.eGrupp_perm)
            If comb.Last_Faktor_SLS_QP_Max > 0 Then
                Jordtryck_SLS = comb.Last_Faktor_SLS_QP_Max
            Else
                Jordtryck_SLS = 1
            End If
        End Get
    End Property

End Class
