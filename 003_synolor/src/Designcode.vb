''' <summary>
''' Declares three selector enumerations for tension side, shear quantity and check status, each
''' implicitly numbered from zero.
''' </summary>
Public Enum enumSectionTensionSide
		eTop
		eBottom
End Enum

Public Enum enumShearDim
		eAso
		eBeta
		eKi
End Enum

Public Enum enumStatusCodewk
		Ok
		NotOk
		fml
End Enum
