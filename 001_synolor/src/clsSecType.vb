' Keeps one section type shared across the program; beam is true for every type except eplatta.
Option Strict Off
Option Explicit On 

Public Class clsSecType
    Private Shared meType As enumTvarSnittsTyper

    Public Shared Property Type() As enumTvarSnittsTyper
        Get
            Type = meType
        End Get
        Set(ByVal Value As enumTvarSnittsTyper)
            meType = Value
        End Set
    End Property
    Public Shared Function beam() As Boolean
        beam = meType <> enumTvarSnittsTyper.eplatta
    End Function

End Class
