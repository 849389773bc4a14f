''' <summary>
''' Frame calculation status: 0 means success, 1 to 5 name the failure.
''' </summary>
Public Enum enumFrameStatusCode
    Ok = 0
    ErrorMaterialProperties = 1
    ErrorNodePoints = 2
    Error2ManyElements = 3
    Error2ManyEquations = 4
    ErrorInSolution = 5
End Enum
