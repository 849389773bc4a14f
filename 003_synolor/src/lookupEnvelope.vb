''' <summary>
''' Envelope sides (min, max) and the status codes of a check.
''' </summary>
Public Enum enumEnvelope
    min
    max
End Enum
Public Enum enumAsvFmStatusCode
    OK
    VrdcOK
    LTB
End Enum
