''' <summary>
''' Caches six Single values per element, keyed by an integer pair, so save can store them and a
''' later load can read them back. save replaces any entry already held for the same key. load
''' copies the values into its arguments only when the key exists; otherwise the caller's variables
''' keep whatever they held. init empties the cache between runs.
''' </summary>
Public Class clsElementEdgeForce
    Private list As New Generic.Dictionary(Of structKey, structData)

    ''' <summary>
    ''' The dictionary compares keys on both fields, so the same STANG with a different HLED is a
    ''' separate entry.
    ''' </summary>
    Private Structure structKey
        Dim STANG As Integer
        Dim HLED As Integer
    End Structure

    Private Structure structData
        Dim NJ As Single
        Dim VJ As Single
        Dim MJ As Single
        Dim NK As Single
        Dim VK As Single
        Dim MK As Single
    End Structure

    Public Sub init()
        list.Clear()
    End Sub

    Public Sub load(ByRef STANG As Integer, ByRef HLED As Integer, _
        ByRef NJ As Single, ByRef VJ As Single, ByRef MJ As Single, _
        ByRef NK As Single, ByRef VK As Single, ByRef MK As Single)
        Dim key As structKey = Nothing
        Dim data As structData = Nothing
        key.STANG = STANG
        key.HLED = HLED
        If list.TryGetValue(key, data) Then
            NJ = data.NJ
            VJ = data.VJ
            MJ = data.MJ
            NK = data.NK
            VK = data.VK
            MK = data.MK
        End If
    End Sub

    Public Sub save(ByRef STANG As Integer, ByRef HLED As Integer,
        ByRef NJ As Single, ByRef VJ As Single, ByRef MJ As Single,
        ByRef NK As Single, ByRef VK As Single, ByRef MK As Single)
        Dim key As structKey = Nothing
        Dim data As structData = Nothing

        key.STANG = STANG
        key.HLED = HLED
        data.NJ = NJ
        data.VJ = VJ
        data.MJ = MJ
        data.NK = NK
        data.VK = VK
        data.MK = MK
        If list.ContainsKey(key) Then
            list(key) = data
        Else
            list.Add(key, data)
        End If
    End Sub


End Class
