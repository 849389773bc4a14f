''' <summary>
''' Enumerates three calculation methods, implicitly numbered zero to two in declaration order.
''' </summary>
Public Enum enumMethod
        eMethod_NN2Road_bridge
        eMethod_NN3Railway_bridge
        eMethod_Palmgren_Miner_rule
    End Enum
