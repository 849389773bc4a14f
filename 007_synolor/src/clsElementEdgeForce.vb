''' <summary>
''' Keeps six Single values for each pair of integers in a dictionary, so values given to save for a
''' pair can be read back by load for the same pair. A later save for the same pair overwrites the
''' earlier values. init empties the store.
''' </summary>
Public Class clsElementEdgeForce
    ''' <summary>
    ''' Structure equality compares both fields by value, so two keys holding the same STANG and
    ''' HLED find the same entry.
    ''' </summary>
    Private Structure structKey
        Public STANG As Integer
        Public HLED As Integer
    End Structure

    Private Structure structData
        Public NJ As Single
        Public VJ As Single
        Public MJ As Single
        Public NK As Single
        Public VK As Single
        Public MK As Single
    End Structure

    Private list As Dictionary(Of structKey, structData)

    Public Sub New()
        Me.list = New Dictionary(Of structKey, structData)
    End Sub

    Public Sub init()
        Me.list.Clear()
    End Sub

    Public Sub load(ByRef STANG As Integer, ByRef HLED As Integer, ByRef NJ As Single, ByRef VJ As Single, ByRef MJ As Single, ByRef NK As Single, ByRef VK As Single, ByRef MK As Single)
        Dim key As New structKey With {.STANG = STANG, .HLED = HLED}
        Dim data As structData
        ' If the pair was never saved, the six output arguments keep the values the caller passed
        ' in.
        If ((Me.list.TryGetValue(key, data)) = True) Then
            NJ = data.NJ : VJ = data.VJ : MJ = data.MJ : NK = data.NK : VK = data.VK : MK = data.MK
        End If
    End Sub

    Public Sub save(ByRef STANG As Integer, ByRef HLED As Integer, ByRef NJ As Single, ByRef VJ As Single, ByRef MJ As Single, ByRef NK As Single, ByRef VK As Single, ByRef MK As Single)
        Dim key As New structKey With {.STANG = STANG, .HLED = HLED}
        Dim data As New structData With {.NJ = NJ, .VJ = VJ, .MJ = MJ, .NK = NK, .VK = VK, .MK = MK}
        ' An existing pair is overwritten here, because Add throws when the key is already
        ' present.
        If ((Me.list.ContainsKey(key)) = True) Then
            Me.list.Item(key) = data
        Else
            Me.list.Add(key, data)
        End If
    End Sub
End Class
