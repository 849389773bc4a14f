''' <summary>
''' Holds one cross-section type shared by the whole program, read and set through the shared Type
''' property.
''' </summary>
Public Class clsSecType


    Private Shared meType As enumTvarSnittsTyper

    Public Shared Property Type() As enumTvarSnittsTyper
        Get
            Return clsSecType.meType
        End Get
        Set(ByVal eType As enumTvarSnittsTyper)
            clsSecType.meType = eType
        End Set
    End Property
    '======================================================================================================
    ' beam
    '======================================================================================================
    Public Shared Function beam() As Boolean
        ' Any type other than eplatta counts as a beam.
        Return Not (clsSecType.Type = enumTvarSnittsTyper.eplatta)
    End Function

End Class
