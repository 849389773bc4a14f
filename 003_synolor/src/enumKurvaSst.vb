''' <summary>
''' Four selector values, implicitly numbered zero to three, with eSst1 as the default.
''' </summary>
Public Enum enumKurvaSst
        eSst1
        eSst2
		eDeltaSst
		eMaxDeltaFst
    End Enum
