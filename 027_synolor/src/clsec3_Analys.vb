Public Class clsec3_Analys
    '***********************************************
    'BmcrRd     :	Brotthållfasthet vid moment
    'NbcrRd     : Brotthållfasthet vid normalkraft
    'lamdapE    : Euler Slankhetsfaktor
    'lamdapBc   : Buckling Slankaktor
    'lamdapBb   : Buckling Slankaktor
    'Ncr        : Moment
    'kfpc       : Buckling factor
    'kc         : Buckling factor
    'kzy        : Buckling factor
    'kyy        : Buckling factor
    'kyz        : Buckling factor
    'kzz        : Buckling factor
    'Bij        : Buckling factor
    'Cmi        : Buckling factor Ck3.8
    'Cmny       : Buckling factor Ck3.7
    'MkN        : Moment K,N
    '***********************************************

    Public Enum enumRandv_Mcr
        'Randvillkor
        eAndmoment = 0
        ''' <summary>
        ''' Order matters: the values run up from 0 and clsSteelInputData.eMomentfordelning maps
        ''' them straight onto list indexes, so inserting or reordering members shifts every stored
        ''' choice.
        ''' </summary>
        eJamtutbredd_L_L
        ePunktlastiMitten_L_L
        eJamtutbredd_I_I
        ePunktlastiMitten_I_I
        eJamtutbredd_L_I
        ePunktlastiMitten_L_I
        eAccessSteelRafter
    End Enum


End Class
