''' <summary>
''' Reference positions for the two ends and six supports, implicitly valued zero to seven.
''' </summary>
Public Enum enumRef
        eBeg
        eEnd
        eSupport_1
        eSupport_2
        eSupport_3
        eSupport_4
        eSupport_5
        eSupport_6
    End Enum
