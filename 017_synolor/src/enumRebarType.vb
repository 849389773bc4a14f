''' <summary>
''' Seventeen grade names numbered zero to sixteen; B500B is zero, the default value.
''' </summary>
Public Enum enumRebarType
    B500B
    K500
    K500AB_W
    K500C_T
    K600B_T
    KS40
    KS40S
    K50
    KS60
    KS60S
    KS600S
    KS600ST
    NK500AB_W
    NS500
    NPS500
    S420a
    SS260s
End Enum
