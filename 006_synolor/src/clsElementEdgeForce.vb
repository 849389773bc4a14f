''' <summary>
''' Stores six end forces of a bar (normal force, shear force and moment at its start and at its
''' end) for each pair of integers STANG and HLED. save inserts or overwrites the entry for a pair,
''' load copies a stored entry back into its ByRef arguments, and init empties the store. Keys are
''' structures, so two keys with equal field values find the same entry.
''' </summary>
Public Class clsElementEdgeForce

    Private Structure structKey
        Dim STANG As Integer
        Dim HLED As Integer
    End Structure

    Private Structure structData
        Dim NJ As Single ' Normalkraft i start på stången
        Dim VJ As Single ' Tvärkraft i start på stången
        Dim MJ As Single ' Moment i start på stången
        Dim NK As Single  ' Normalkraft i slut på stången
        Dim VK As Single  ' Tvärkraft i slut på stången
        Dim MK As Single  ' Moment i slut på stången
    End Structure

    Private list As New Dictionary(Of structKey, structData)

    Public Sub New()

    End Sub

    Public Sub init()
        list.Clear()
    End Sub

    Public Sub load(ByRef STANG As Integer, ByRef HLED As Integer, ByRef NJ As Single, ByRef VJ As Single, ByRef MJ As Single, ByRef NK As Single, ByRef VK As Single, ByRef MK As Single)
        Dim key As structKey
        key.STANG = STANG
        key.HLED = HLED
        Dim val As structData
        ' For a key that was never saved, the six arguments keep the values the caller passed in,
        ' so callers should preset them.
        If (list.TryGetValue(key, val)) Then
            NJ = val.NJ
            VJ = val.VJ
            MJ = val.MJ
            NK = val.NK
            VK = val.VK
            MK = val.MK
        End If
    End Sub

    Public Sub save(ByRef STANG As Integer, ByRef HLED As Integer, ByRef NJ As Single, ByRef VJ As Single, ByRef MJ As Single, ByRef NK As Single, ByRef VK As Single, ByRef MK As Single)
        Dim key As structKey
        key.STANG = STANG
        key.HLED = HLED
        Dim val As structData
        val.NJ = NJ
        val.VJ = VJ
        val.MJ = MJ
        val.NK = NK
        val.VK = VK
        val.MK = MK
        If list.ContainsKey(key) Then
            list.Item(key) = val
        Else
            list.Add(key, val)
        End If
    End Sub

End Class
