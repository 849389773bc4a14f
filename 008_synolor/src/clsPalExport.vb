' Holds one pile's input geometry, its type data, the forces and displacements at its head, and a
' list of depth stations, and turns them into one semicolon-separated CSV row with a matching
' header. Callers fill it through SetPaltypData, SetPale, SetKrafter and SetDeformationer.
' SetAntalkrd must run before MkCsvHead and MkCsv, because both size their trailing blocks from
' krd. MkCsv evaluates the deflection and moment functions of clsPalTypData at each station, so
' PalTypData must be set before it is called.
Option Strict Off
Option Explicit On
Public Class clsPalExport

    'Värden tillhörande Indata
    Public PalTypData As clsPalTypData
    Public Pale As Integer
    Public Alpha As Single
    Public x As Single
    Public y As Single
    Public z As Single
    Public Lutning As Single
    Public L As Single

    Public LastId As Integer 'Senaste belastning som angriper palen

    'Krafter i tyngdpunkten
    Private N As Single
    Private Mx As Single
    Private [My] As Single
    Private Mmax As Single 'Momentsumma med Zmax i pelkoordinat-systemet
    Private ZMmax As Single 'Värde på Z-koordinat i pelkoordinat-systemet med hänsyn till L
    Private Teta As Single
    Private T As Single


    Private Vx As Single
    Private Vy As Single
    Private Vmax As Single 'Tvärkraftssumma med Zmax i pelkoordinat-systemet
    Private ZVmax As Single 'Värde på Z-koordinat i pelkoordinat-systemet med hänsyn till L

    Private dx As Single
    Private dy As Single
    Private dz As Single
    Private rx As Single
    Private ry As Single
    Private rz As Single

    'Krafter, deformationer', ect i delsektion z
    Private krd As New List(Of Single)
    Private krddz As Single

    Public Sub SetPaltypData(ByVal PalTypData As clsPalTypData)
        Me.PalTypData = PalTypData
    End Sub

    Public Sub SetPale(ByVal Pale As Integer, ByVal Alpha As Single, ByVal x As Single, ByVal y As Single, ByVal z As Single, ByVal Lutning As Single, ByVal L As Single)
        Me.Pale = Pale
        Me.Alpha = Alpha
        Me.x = x
        Me.y = y
        Me.z = z
        Me.Lutning = Lutning
        Me.L = L
    End Sub


    Public Sub SetAntalkrd(ByVal PalTypData As clsPalTypData, ByVal L As Single, ByVal zmax As Single)
        ' The step is 0.5 when Le/10 is below 0.5 and 1 otherwise: Le = 3 gives 0.3 and so 0.5,
        ' while Le = 8 gives 0.8 and so 1.
        krddz = PalTypData.Le / 10
        If krddz < 0.5 Then
            krddz = 0.5
        Else
            krddz = 1
        End If
        krd.Clear()
        Dim z As Single = 0
        ' Example: L = 4.2, zmax = 10 and krddz = 0.5 give antal = 8.4, so the loop adds 0 to 3.5
        ' (eight stations) and the line after it adds 4.2; with L = 0 the loop is skipped and krd
        ' holds only 0.
        Dim antal As Single = Math.Min(L, zmax) / krddz
        For i As Single = 0 To antal - 1
            krd.Add(z)
            z += krddz
        Next
        ' The end depth is added outside the loop, so the last station lies exactly at the shorter
        ' length even when that length is not a multiple of the step.
        krd.Add(Math.Min(L, zmax))
    End Sub

    ''' <summary>
    ''' Only elements 1 to 8 are read and element 0 of fq is ignored, so the array needs at least
    ''' nine elements.
    ''' </summary>
    Public Sub SetKrafter(ByVal fq() As Single)
        N = fq(4)
        Mx = fq(5)
        Me.My = fq(6)
        Mmax = fq(7)
        Vx = fq(1)
        Vy = fq(2)
        Vmax = fq(3)
        T = fq(8)
    End Sub
    ''' <summary>
    ''' Reads elements 1 to 6 of def; element 0 is ignored.
    ''' </summary>
    Friend Sub SetDeformationer(ByVal def() As Single)
        dx = def(1)
        dy = def(2)
        dz = def(3)
        rx = def(4)
        ry = def(5)
        rz = def(6)
    End Sub

    ''' <summary>
    ''' The column order here must match the value order in MkCsv field for field, and each of the
    ''' four per-station blocks repeats its label once per krd entry.
    ''' </summary>
    Public Function MkCsvHead() As String
        Dim s As New System.Text.StringBuilder("")

        s.Append("Pale;")
        s.Append("Alpha;")
        s.Append("x;")
        s.Append("y;")
        s.Append("z;")
        s.Append("Lutning;")
        s.Append("L;")

        s.Append("Insp;")
        s.Append("Emodul;")
        s.Append("Gmodul;")
        s.Append("Area;")
        s.Append("Ix;")
        s.Append("kv;")
        s.Append("bx;")
        s.Append("by;")
        s.Append("kd;")
        s.Append("Le;")

        s.Append("LastId;")
        s.Append("N;")
        s.Append("Mx;")
        s.Append("My;")
        s.Append("Mmax;")
        s.Append("ZMmax;")
        s.Append("Teta;")
        s.Append("T;")
        s.Append("Vx;")
        s.Append("Vy;")

        s.Append("Vmax;")
        s.Append("ZVmax;")

        s.Append("dx;")
        s.Append("dy;")
        s.Append("dz;")
        s.Append("rx;")
        s.Append("ry;")
        s.Append("rz;")
        s.Append("krddz;")
        For i As Integer = 0 To krd.Count - 1
            s.Append("δx(z);")
        Next
        For i As Integer = 0 To krd.Count - 1
            s.Append("δy(z);")
        Next
        For i As Integer = 0 To krd.Count - 1
            s.Append("Mx(z);")
        Next
        For i As Integer = 0 To krd.Count - 1
            s.Append("My(z);")
        Next
        Return s.ToString
    End Function

    ''' <summary>
    ''' Numbers are formatted with the current culture's decimal separator, and every field ends
    ''' with a semicolon, including the last.
    ''' </summary>
    Public Function MkCsv() As String
        Dim s As New System.Text.StringBuilder("")
        Dim PalTypData As clsPalTypData = Me.PalTypData
        Dim td As Single

        s.Append(Pale.ToString("0") & ";")
        s.Append(Alpha.ToString("0.00") & ";")
        s.Append(x.ToString("0.00") & ";")
        s.Append(y.ToString("0.00") & ";")
        s.Append(z.ToString("0.00") & ";")
        s.Append(Lutning.ToString("0.00") & ";")
        s.Append(L.ToString("0.00") & ";")

        s.Append(PalTypData.isInspand.ToString & ";")
        s.Append(PalTypData.Emodul.ToString("0.00") & ";")
        s.Append(PalTypData.Gmodul.ToString("0.00") & ";")
        s.Append(PalTypData.Area.ToString("0.0000") & ";")
        s.Append(PalTypData.Ix.ToString("0.0000000") & ";")
        s.Append(PalTypData.kv.ToString("0.0000000") & ";")
        s.Append(PalTypData.bx.ToString("0.00") & ";")
        s.Append(PalTypData.by.ToString("0.00") & ";")
        s.Append(PalTypData.kd.ToString("0.00") & ";")
        s.Append(PalTypData.Le.ToString("0.00") & ";")

        s.Append(LastId.ToString("0") & ";")
        s.Append(N.ToString("0.00") & ";")
        s.Append(Mx.ToString("0.00") & ";")
        s.Append(Me.My.ToString("0.00") & ";")
        s.Append(Mmax.ToString("0.00") & ";")
        s.Append(ZMmax.ToString("0.00") & ";")
        s.Append(Teta.ToString("0.00") & ";")
        s.Append((T).ToString("0.00") & ";")
        s.Append(Vx.ToString("0.00") & ";")
        s.Append(Vy.ToString("0.00") & ";")
        s.Append(Vmax.ToString("0.00") & ";")
        s.Append(ZVmax.ToString("0.00") & ";")

        ' Displacements and rotations are written multiplied by 1000, as are the per-station
        ' deflections below, while the moments are written unscaled.
        s.Append((dx * 1000).ToString("0.00") & ";")
        s.Append((dy * 1000).ToString("0.00") & ";")
        s.Append((dz * 1000).ToString("0.00") & ";")
        s.Append((rx * 1000).ToString("0.00") & ";")
        s.Append((ry * 1000).ToString("0.00") & ";")
        s.Append((rz * 1000).ToString("0.00") & ";")

        s.Append(krddz.ToString("0.00") & ";")
        For Each z As Single In krd
            ' The x deflection pairs Vx with My and the y deflection pairs Vy with Mx, and the two
            ' moment blocks use the same pairs.
            td = PalTypData.DeltaXz(z, Vx, Me.My)
            s.Append((td * 1000).ToString("0.00") & ";")
        Next
        For Each z As Single In krd
            td = PalTypData.Deltayz(z, Vy, Mx)
            s.Append((td * 1000).ToString("0.00") & ";")
        Next
        For Each z As Single In krd
            td = PalTypData.Mxz(z, Vy, Mx)
            s.Append((td).ToString("0.00") & ";")
        Next
        For Each z As Single In krd
            td = PalTypData.Myz(z, Vx, Me.My)
            s.Append((td).ToString("0.00") & ";")
        Next
        Return s.ToString
    End Function
End Class
