''' <summary>
''' Lists the moment-distribution cases, which clsSteelInputData maps onto positions in its choice
''' list.
''' </summary>
Public Class clsec3_Analys

    Public Sub New()

    End Sub

    Public Enum enumRandv_Mcr As Integer
        eAndmoment = 0
        eJamtutbredd_L_L = 1
        ePunktlastiMitten_L_L = 2
        eJamtutbredd_I_I = 3
        ePunktlastiMitten_I_I = 4
        eJamtutbredd_L_I = 5
        ePunktlastiMitten_L_I = 6
        eAccessSteelRafter = 7
    End Enum

End Class
