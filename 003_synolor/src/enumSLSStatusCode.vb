''' <summary>
''' Status codes; Ok is the zero value, so it is also the default.
''' </summary>
Public Enum enumSLSStatusCode
        Ok
        I
        II
        III
        ToManyLayers
        SectionError
    End Enum
