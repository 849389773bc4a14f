''' <summary>
''' Keeps a list of coordinates along a member, each tagged with a type letter; Init seeds start "S"
''' at 0, "-" at the midpoint and end "E" at the full length. Add ignores a coordinate within 0.001
''' of one already present, except that type "M" replaces the existing tag; any other new point is
''' appended, so sort must be called before find or Load rely on ascending order. Load is 1-based,
''' and find returns the first index from 1 whose coordinate is at or beyond x, or the last segment
''' if none is. Example: with length 10 the list is 0, 5, 10, so find(3) and find(5) give 1, find(7)
''' gives 2, and find(12) also gives 2.
''' </summary>
Public Class clsForcKrd                    ' Kraftkronder med indexnummer
    Private Const eps As Double = 0.001   ' las bara
    '
    ' deklarationer
    '
    Structure structForcKrd
        Dim xkrd As Single
        Dim typ As String
    End Structure
    Public list As List(Of structForcKrd)
    '
    '  konstruktor
    ' 
    Public Sub New()
        list = New List(Of structForcKrd)
    End Sub
    '
    ' Nollställ 
    '
    Public Sub Init(ByRef Lengd As Single)
        Dim row As structForcKrd
        list.Clear()
        row.xkrd = 0
        row.typ = "S"
        list.Add(row)
        row.xkrd = Lengd / 2
        row.typ = "-"
        list.Add(row)
        row.xkrd = Lengd
        row.typ = "E"
        list.Add(row)
    End Sub
    '
    '  Toatlt antal segment ( krdantal-1 )
    '
    Public Function AntalSegment() As Integer
        AntalSegment = list.Count - 1
    End Function
    '
    '   lägg till krd
    '
    Public Sub Add(ByRef x As Single, ByRef typ As String)
        Dim row As structForcKrd
        Dim i As Integer
        For i = 0 To list.Count - 1
            row = list(i)
            If Math.Abs(row.xkrd - x) < eps Then
                If typ = "M" Then
                    row.typ = typ
                    list(i) = row
                End If
                ' tillbaka 
                Exit Sub
            End If
        Next
        '
        ' spara 
        '
        row.xkrd = x
        row.typ = typ
        list.Add(row)
    End Sub
    '
    '   ladda 
    '
    Public Sub Load(ByVal i As Integer, ByRef X As Single, ByRef typ As String)
        X = list.Item(i - 1).xkrd   ' 1..n -> 0..n-1
        typ = list.Item(i - 1).typ
    End Sub
    '
    '   ladda 
    '
    Public Function find(ByVal x As Single)
        Dim i, nkrd As Integer

        nkrd = list.Count - 1
        For i = 1 To nkrd
            If list(i).xkrd > x Or Math.Abs(list(i).xkrd - x) < eps Then
                Return i
            End If
        Next
        Return AntalSegment()
    End Function
    '
    '  sortera
    '
    Public Sub sort()
        list.Sort(Function(a0, a1) If(MyClass.Compare(a0, a1), -1, If(MyClass.Compare(a1, a0), 1, 0)))
    End Sub
    '
    '  sort comp
    '
    Private Function Compare(ByVal a As structForcKrd, ByVal b As structForcKrd) As Boolean
        Return a.xkrd < b.xkrd
    End Function
End Class
