''' <summary>
''' Result codes for a reinforcement check; Ok is value zero, so an unset variable reads as Ok.
''' </summary>
Public Enum enumRebarStatusCode
        Ok
        ToManyLayers
        ColumnInstable
		SectionError
		InternalError
    End Enum
