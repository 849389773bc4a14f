''' <summary>
''' Keeps one record per number NR holding a load type code and the six single values PVX, PHX, PVZ,
''' PHZ, A and C. save inserts a new record or replaces an existing one, so the last save for an NR
''' wins. load copies a record into its ByRef arguments only when NR is found; otherwise the
''' arguments keep whatever values the caller passed in, unchanged. init empties the whole table.
''' </summary>
Public Class clsForceTransformedList
    Private Structure structData
        Dim LSTTYP As Integer
        Dim PVX As Single
        Dim PHX As Single
        Dim PVZ As Single
        Dim PHZ As Single
        Dim A As Single
        Dim C As Single
    End Structure
    Private list As Dictionary(Of Integer, structData)
    '
    '   konstruktor
    '
    Public Sub New()
        list = New Dictionary(Of Integer, structData)
    End Sub
    '
    ' init.
    '
    Public Sub init()
        list.Clear()
    End Sub
    '
    '  ladda 
    '
    Public Sub load(ByRef NR As Integer, ByRef LSTTYP As Integer, ByRef PVX As Single, ByRef PHX As Single,
                    ByRef PVZ As Single, ByRef PHZ As Single, ByRef A As Single, ByRef C As Single)

        Dim row As structData

        If list.TryGetValue(NR, row) = True Then
            LSTTYP = row.LSTTYP
            PVX = row.PVX
            PHX = row.PHX
            PVZ = row.PVZ
            PHZ = row.PHZ
            A = row.A
            C = row.C
        End If
    End Sub
    '
    '   save
    '
    Public Sub save(ByRef NR As Integer, ByRef LSTTYP As Integer, ByRef PVX As Single, ByRef PHX As Single,
                    ByRef PVZ As Single, ByRef PHZ As Single, ByRef A As Single, ByRef C As Single)
        Dim row As structData

        row.LSTTYP = LSTTYP
        row.PVX = PVX
        row.PHX = PHX
        row.PVZ = PVZ
        row.PHZ = PHZ
        row.A = A
        row.C = C
        If (list.ContainsKey(NR) = True) Then
            list.Item(NR) = row
        Else
            list.Add(NR, row)
        End If
    End Sub
End Class
