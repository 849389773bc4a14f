''' <summary>
''' Stores a pointer and a factor per key of STANG, HLED and NR, where save numbers NR itself,
''' counting from 1 separately for each HLED with one counter list shared by all STANG values. GenNr
''' grows with zeros until it has a slot for HLED, so HLED_base1 must be at least 1; saving twice
''' with HLED 2 gives NR 1 and then 2. init clears both the entries and the counters, so numbering
''' restarts at 1. load returns 0 for both outputs when the key is absent.
''' </summary>
Public Class clsForcePointFile
    Private Structure structKey
        Dim STANG As Integer
        Dim HLED As Integer
        Dim NR As Integer
    End Structure
    Private Structure structData
        Dim PEKARE As Integer
        Dim FAKT As Single
    End Structure
    Private list As Dictionary(Of structKey, structData)
    Private GenNr As List(Of Integer)
    '
    '   konstruktor
    '
    Public Sub New()
        list = New Dictionary(Of structKey, structData)
        GenNr = New List(Of Integer)
    End Sub
    '
    ' init.
    '
    Public Sub init()
        list.Clear()
        GenNr.Clear()
    End Sub
    '
    '  ladda 
    '
    Public Sub load(ByRef STANG As Integer, ByRef HLED As Integer, ByRef NR As Integer,
                    ByRef PEKARE As Integer, ByRef FAKT As Single)

        Dim tempKey As structKey, tempData As structData
        tempKey.STANG = STANG : tempKey.HLED = HLED : tempKey.NR = NR
        If list.TryGetValue(tempKey, tempData) = True Then
            PEKARE = tempData.PEKARE
            FAKT = tempData.FAKT
        Else
            PEKARE = 0
            FAKT = 0
        End If
    End Sub
    '
    '   save
    '
    Public Sub save(ByRef STANG_base1 As Integer, ByRef HLED_base1 As Integer,
                    ByRef RowNo_base_1 As Integer, ByRef FAKT As Single)
        While GenNr.Count < HLED_base1
            GenNr.Add(0)
        End While
        Dim tempKey As structKey, tempData As structData
        GenNr(HLED_base1 - 1) += 1
        tempKey.STANG = STANG_base1 : tempKey.HLED = HLED_base1 : tempKey.NR = GenNr(HLED_base1 - 1)
        tempData.PEKARE = RowNo_base_1 : tempData.FAKT = FAKT
        list.Add(tempKey, tempData)
    End Sub
End Class
