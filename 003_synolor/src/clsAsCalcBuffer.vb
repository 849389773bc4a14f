''' <summary>
''' Turns a line and section pair into the AsCalcBufferKey used by the inherited clsAsCalcBuffer_bas
''' storage and forwards each request. DataAccess and BarPerLayer leave the key's envelope field at
''' its default value. Amount passes the envelope as a separate argument.
''' </summary>
Public Class clsAsCalcBuffer
    Inherits clsAsCalcBuffer_bas

    ''' <summary>
    ''' Stores the rebar references in fields inherited from the base class.
    ''' </summary>
    Public Sub New(ByRef AsTop As clsRebar, ByRef AsBottom As clsRebar)
        Me.AsTop = AsTop
        Me.AsBottom = AsBottom
    End Sub

    ''' <summary>
    ''' A value-type key, so two keys with equal fields look up the same entry.
    ''' </summary>
    Friend Structure AsCalcBufferKey
        Dim e As enumEnvelope
        Dim Line As Integer
        Dim Section As Integer
    End Structure

    Public Function DataAccess(ByVal line As Integer, ByVal section As Integer, ByRef Dtop As Single,
                               ByRef AreaTop As Single, ByRef Dbottom As Single, ByRef AreaBottom As Single,
                               ByRef szComnd As String) As Boolean
        Dim key As AsCalcBufferKey
        key.Line = line
        key.Section = section
        Return DataAccessbas(key, Dtop, AreaTop, Dbottom, AreaBottom, szComnd)
    End Function

    Public Sub BarPerLayer(ByVal line As Integer, ByVal isection As Integer, ByVal section As clsSection, ByRef szBarPerLayerTop As String(), ByRef szBarPerLayerBottom As String())
        Dim key As AsCalcBufferKey
        key.Line = line
        key.Section = isection
        BarPerLayerbas(key, section, szBarPerLayerTop, szBarPerLayerBottom)

    End Sub


    ''' <summary>
    ''' Overloads adds this line and section form beside the inherited Amount(e, key).
    ''' </summary>
    Public Overloads Function Amount(ByVal e As enumEnvelope, ByVal line As Integer, ByVal Section As Integer) As Single
        Dim key As AsCalcBufferKey
        key.Line = line
        key.Section = Section
        Return Amount(e, key)
    End Function

End Class
