''' <summary>
''' Computes section forces and a maximum bending moment from a six-component force array and
''' combines such results across several sets. calcmaxmin reads FQS(1..6) and derives a resultant
''' shear, a fixed-head moment and Mmax. For Grtyp "F", Mmax is a factor times shear times Li. For
''' Grtyp "K", the moment curves from clsPalTypData are sampled down to a depth capped by the length
''' from SetLengd, so SetLengd must run first. AddInit/Add build scaled sums, the Min/Max methods
''' build envelopes, and clsPalResult and clsPalGruppDeformationer store six-component arrays by
''' integer keys.
''' </summary>
Public Class clsPalRes

    Public Vx As Single
    Public Vy As Single
    Public Vmax As Single
    Public N As Single
    Public Mx As Single
    Public My As Single
    Public Minsp As Single
    Public Mmax As Single
    Public zMmax As Single
    Public T As Single

    ''' <summary>
    ''' Caps the sampling depth in calcmaxmin and is set only by SetLengd; while it is still zero,
    ''' faknz is 0 for Grtyp "K" and no sampling happens.
    ''' </summary>
    Private m_Lengd As Single

    ''' <summary>
    ''' Uses the given length when clsPale.IsLengdDefined accepts it, otherwise falls back to the
    ''' type's Lengd_ptyp.
    ''' </summary>
    Public Sub SetLengd(ByVal PalTypData As clsPalTypData, ByVal Lengd As Single)
        If clsPale.IsLengdDefined(Lengd) Then
            m_Lengd = Lengd
        Else
            m_Lengd = PalTypData.Lengd_ptyp
        End If
    End Sub

    ''' <summary>
    ''' FQS is read at indices 1 to 6 and index 0 is ignored. Vmax is the resultant of the two
    ''' shears, e.g. Vx=3, Vy=4 gives 5. Minsp and Mmax are reset on each call but zMmax is not, so
    ''' it keeps its old value unless the "K" scan sets it.
    ''' </summary>
    Public Sub calcmaxmin(ByVal PalTypData As clsPalTypData, ByRef FQS() As Single)

        Vx = FQS(1)
        Vy = FQS(2)
        Vmax = Math.Sqrt(FQS(1) ^ 2 + FQS(2) ^ 2)
        N = FQS(3)
        Mx = FQS(4)
        My = FQS(5)
        Minsp = 0
        Mmax = 0

        ' With isInspand, only Minsp is set and Mmax stays 0; otherwise e.g. Vmax=5 and Li=2 give
        ' Mmax=0.43·5·2=4.3.
        If PalTypData.Grtyp = "F" Then
            'fri
            If PalTypData.isInspand Then
                Minsp = Math.Sqrt((Mx) ^ 2 + (My) ^ 2)
            Else
                Mmax = 0.43 * Vmax * PalTypData.Li
            End If
        ElseIf PalTypData.Grtyp = "K" Then
            'kon
            If PalTypData.isInspand Then
                Minsp = Math.Sqrt((Mx) ^ 2 + (My) ^ 2)
            End If

            Dim dz As Double = 0.2       ' Double
            ' Number of sample points spaced dz apart over min(10·Le, m_Lengd), converted to
            ' Integer with rounding; e.g. Le=1.5 and m_Lengd=12 give 12/0.2 = 60 points at z = 0
            ' to 11.8.
            Dim faknz As Integer = Math.Min(10 * PalTypData.Le, m_Lengd) / dz ' Integer
            Dim z As Single = 0          ' Single
            Dim Mxz As New List(Of Single) ' Single
            Dim Myz As New List(Of Single) ' Single
            Dim zl As New List(Of Single) ' Single
            Dim Mloc As Single = 0          ' Single
            Dim Mmaxloc As Single = 0 ' Single
            Dim nirMxz As Integer = -1        ' Integer
            Dim nirMyz As Integer = -1        ' Integer

            ' z is accumulated in Single, so later sample depths carry rounding drift from
            ' repeated addition.
            For i = 0 To faknz - 1
                zl.Add(z)
                z += dz
            Next
            ' Mx pairs with Vy and My with Vx. Mmax starts at 0 and only a strictly larger
            ' resultant replaces it, so a tie keeps the shallower zMmax.
            For i = 0 To faknz - 1
                Mxz.Add(PalTypData.Mxz(zl(i), Vy, Mx))
                Myz.Add(PalTypData.Myz(zl(i), Vx, My))
                Mloc = Math.Sqrt(Mxz(i) ^ 2 + Myz(i) ^ 2)
                If Math.Abs(Mloc) > Math.Abs(Mmax) Then
                    Mmax = Mloc : zMmax = zl(i)
                End If
            Next

            For i = 0 To faknz - 2
                ' Math.Sign returns 0 for an exact zero, so a sample that is exactly zero also
                ' counts as a sign change; nirMxz stays -1 when none is found.
                If Math.Sign(Mxz(i)) <> Math.Sign(Mxz(i + 1)) Then
                    nirMxz = i + 1
                    Exit For
                End If
            Next

            For i = 0 To faknz - 2
                If Math.Sign(Myz(i)) <> Math.Sign(Myz(i + 1)) Then
                    nirMyz = i + 1
                    Exit For
                End If
            Next

            'kolla efter lokala max och nullstället är flyttat ett snäpp uppåt
            If nirMxz <> -1 And nirMyz <> -1 Then
                For i = Math.Min(nirMxz, nirMyz) To faknz - 1
                    Mloc = Math.Sqrt(Mxz(i) ^ 2 + Myz(i) ^ 2)
                    If Math.Abs(Mloc) > Math.Abs(Mmax) Then
                        Mmax = Mloc : zMmax = zl(i)
                    End If
                Next
            End If

        End If

        ' T is copied for every Grtyp; any Grtyp other than "F" or "K" leaves Minsp and Mmax at 0.
        T = FQS(6)
    End Sub
    ''' <summary>
    ''' Concatenates the formatted fields in a fixed order, with extra spaces between groups. Every
    ''' field is passed width 6 and 0 as the last argument, except zMmax, which gets 1.
    ''' </summary>
    Public Function GetResult() As String
        Dim s1 As String

        ' Skjuvkrafterna
        s1 = cyraDex.Doc.Format_Flyttal(Vx, 6, 0)  ' Skjuvkraften Vx [N]
        s1 &= cyraDex.Doc.Format_Flyttal(Vy, 6, 0)  ' Skjuvkraften Vy [N]
        s1 &= cyraDex.Doc.Format_Flyttal(Vmax, 6, 0)  ' det maximala skjuvtvärsnittskraften [N]

        ' Normalkraften i Tvärsnitt
        s1 &= " "
        s1 &= cyraDex.Doc.Format_Flyttal(N, 6, 0)  ' Normalkraften N [N]

        ' Bockmomenten i tvärsnitt
        s1 &= "  "
        s1 &= cyraDex.Doc.Format_Flyttal(Mx, 6, 0)  ' Mx [Nm]
        s1 &= cyraDex.Doc.Format_Flyttal(My, 6, 0)  ' My [Nm]

        ' Inspända Upplagens Moment
        s1 &= cyraDex.Doc.Format_Flyttal(Minsp, 6, 0)  ' Minsp [Nm]

        ' Maximala moment
        s1 &= cyraDex.Doc.Format_Flyttal(Mmax, 6, 0)  ' det maximala momentet inom Balken, Mmax [Nm] 
        s1 &= cyraDex.Doc.Format_Flyttal(zMmax, 6, 1)  ' längskoordinat [m]

        ' Vridmomenten i tvärsnitt
        s1 &= " "
        s1 &= cyraDex.Doc.Format_Flyttal(T, 6, 0)  ' T [Nm]

        GetResult = s1
    End Function
    ''' <summary>
    ''' Overwrites this result with a scaled copy; zMmax is copied unscaled because it is a
    ''' position, not a force.
    ''' </summary>
    Public Sub AddInit(ByVal PalRes As clsPalRes, ByVal Fakt As Single)
        Vx = PalRes.Vx * Fakt
        Vy = PalRes.Vy * Fakt
        Vmax = PalRes.Vmax * Fakt
        N = PalRes.N * Fakt
        Mx = PalRes.Mx * Fakt
        My = PalRes.My * Fakt
        Minsp = PalRes.Minsp * Fakt
        Mmax = PalRes.Mmax * Fakt
        T = PalRes.T * Fakt
        zMmax = PalRes.zMmax
    End Sub
    ''' <summary>
    ''' Accumulates a scaled result, e.g. AddInit(a, 1.35) then Add(b, 1.5) gives Vx = 1.35·a.Vx +
    ''' 1.5·b.Vx. zMmax is taken from the last result added, not from the one that dominates Mmax.
    ''' </summary>
    Public Sub Add(ByVal PalRes As clsPalRes, ByVal Fakt As Single)
        Vx += PalRes.Vx * Fakt
        Vy += PalRes.Vy * Fakt
        Vmax += PalRes.Vmax * Fakt
        N += PalRes.N * Fakt
        Mx += PalRes.Mx * Fakt
        My += PalRes.My * Fakt
        Minsp += PalRes.Minsp * Fakt
        Mmax += PalRes.Mmax * Fakt
        T += PalRes.T * Fakt
        zMmax = PalRes.zMmax
    End Sub

    ''' <summary>
    ''' Each field takes the other's value only when that value is negative, without comparing it to
    ''' the current value; e.g. current -5 and other -2 give -2. zMmax follows Mmax only when Mmax
    ''' is replaced.
    ''' </summary>
    Public Sub AddMin(ByVal PalRes As clsPalRes)
        AddMin(Vy, PalRes.Vy)
        AddMin(Vx, PalRes.Vx)
        AddMin(Vmax, PalRes.Vmax)
        AddMin(N, PalRes.N)
        AddMin(Mx, PalRes.Mx)
        AddMin(My, PalRes.My)
        AddMin(Minsp, PalRes.Minsp)
        If AddMin(Mmax, PalRes.Mmax) Then zMmax = PalRes.zMmax
        AddMin(T, PalRes.T)
    End Sub
    ''' <summary>
    ''' Writes through ByRef into the caller's field and returns the default False when nothing is
    ''' replaced.
    ''' </summary>
    Public Function AddMin(ByRef a As Single, ByRef b As Single) As Boolean
        If b < 0 Then a = b : Return True
    End Function
    ''' <summary>
    ''' True per-field minimum, e.g. current Mx=-3 and other -7 give -7; zMmax moves with Mmax.
    ''' </summary>
    Public Sub SetMin(ByVal PalRes As clsPalRes)
        SetMin(Vy, PalRes.Vy)
        SetMin(Vx, PalRes.Vx)
        SetMin(Vmax, PalRes.Vmax)
        SetMin(N, PalRes.N)
        SetMin(Mx, PalRes.Mx)
        SetMin(My, PalRes.My)
        SetMin(Minsp, PalRes.Minsp)
        If SetMin(Mmax, PalRes.Mmax) Then zMmax = PalRes.zMmax
        SetMin(T, PalRes.T)
    End Sub
    Public Function SetMin(ByRef a As Single, ByRef b As Single) As Boolean
        If b < a Then a = b : Return True
    End Function
    ''' <summary>
    ''' Mirror of AddMin: each field takes the other's value whenever that value is positive,
    ''' regardless of the current value.
    ''' </summary>
    Public Sub AddMax(ByVal PalRes As clsPalRes)
        AddMax(Vy, PalRes.Vy)
        AddMax(Vx, PalRes.Vx)
        AddMax(Vmax, PalRes.Vmax)
        AddMax(N, PalRes.N)
        AddMax(Mx, PalRes.Mx)
        AddMax(My, PalRes.My)
        AddMax(Minsp, PalRes.Minsp)
        If AddMax(Mmax, PalRes.Mmax) Then zMmax = PalRes.zMmax
        AddMax(T, PalRes.T)
    End Sub
    Public Function AddMax(ByRef a As Single, ByRef b As Single) As Boolean
        If b > 0 Then a = b : Return True
    End Function
    Public Sub SetMax(ByVal PalRes As clsPalRes)
        SetMax(Vy, PalRes.Vy)
        SetMax(Vx, PalRes.Vx)
        SetMax(Vmax, PalRes.Vmax)
        SetMax(N, PalRes.N)
        SetMax(Mx, PalRes.Mx)
        SetMax(My, PalRes.My)
        SetMax(Minsp, PalRes.Minsp)
        If SetMax(Mmax, PalRes.Mmax) Then zMmax = PalRes.zMmax
        SetMax(T, PalRes.T)
    End Sub
    ''' <summary>
    ''' A tie leaves a unchanged and returns False, so zMmax is not moved on equal Mmax.
    ''' </summary>
    Public Function SetMax(ByRef a As Single, ByRef b As Single) As Boolean
        If b > a Then a = b : Return True
    End Function

End Class

''' <summary>
''' Holds one six-component array as separate fields read from indices 1 to 6; index 0 is neither
''' read nor written.
''' </summary>
Public Class clsPalResultData

    Private Fx As Single
    Private Fy As Single
    Private Fz As Single
    Private Mx As Single
    Private My As Single
    Private Mz As Single

    ''' <summary>
    ''' F needs an upper bound of at least 6; values are copied, so later edits to the caller's
    ''' array do not change the stored data.
    ''' </summary>
    Public Sub New(ByRef F() As Single)
        Fx = F(1)
        Fy = F(2)
        Fz = F(3)
        Mx = F(4)
        My = F(5)
        Mz = F(6)
    End Sub

    ''' <summary>
    ''' Fills the caller's existing array in place; it must already have indices 1 to 6.
    ''' </summary>
    Public Sub getdata(ByRef F() As Single)
        F(1) = Fx
        F(2) = Fy
        F(3) = Fz
        F(4) = Mx
        F(5) = My
        F(6) = Mz
    End Sub

    Public Function GetFz() As Single
        Return Fz
    End Function

End Class

Public Class clsPalResult

    ''' <summary>
    ''' Dictionary lookups use the structure's default value equality over both fields, so the pair
    ''' (IPALE, ILAST) identifies one entry.
    ''' </summary>
    Private Structure PalResultKey
        Dim IPALE As Integer
        Dim ILAST As Integer
        Public Sub New(ByVal IPALE As Integer, ByVal ILAST As Integer)
            Me.IPALE = IPALE
            Me.ILAST = ILAST
        End Sub
    End Structure

    Private Lista As Dictionary(Of PalResultKey, clsPalResultData)

    Public Sub New()
        Lista = New Dictionary(Of PalResultKey, clsPalResultData)
    End Sub

    Public Sub Clear()
        Lista.Clear()
    End Sub

    ''' <summary>
    ''' Saving the same pair again replaces the earlier data.
    ''' </summary>
    Public Sub Save(ByRef IPALE As Integer, ByRef ILAST As Integer, ByRef XQ() As Single)
        Dim Key As New PalResultKey(IPALE, ILAST)
        Dim Data As New clsPalResultData(XQ)
        If Lista.ContainsKey(Key) Then
            Lista(Key) = Data
        Else
            Lista.Add(Key, Data)
        End If
    End Sub

    ''' <summary>
    ''' Throws KeyNotFoundException if the pair was never saved; XQ is filled in place.
    ''' </summary>
    Public Sub Load(ByRef IPALE As Integer, ByRef ILAST As Integer, ByRef XQ() As Single)
        Dim Key As New PalResultKey(IPALE, ILAST)
        Dim Data As clsPalResultData = Lista(Key)
        Data.getdata(XQ)
    End Sub

    Public Function GetFz(ByRef IPALE As Integer, ByRef ILAST As Integer) As Single
        Dim Key As New PalResultKey(IPALE, ILAST)
        Return Lista(Key).GetFz()
    End Function

    ''' <summary>
    ''' Appends to the caller's list without clearing it, in dictionary enumeration order rather
    ''' than sorted by ILAST, and echoes each entry to debug output.
    ''' </summary>
    Public Sub GetFzList(ByRef IPALE As Integer, ByRef Fz As List(Of Single))
        For Each kvp As KeyValuePair(Of PalResultKey, clsPalResultData) In Lista
            If kvp.Key.IPALE = IPALE Then
                Fz.Add(kvp.Value.GetFz)
                Debug.Print(kvp.Key.IPALE & vbTab & kvp.Key.ILAST & vbTab & kvp.Value.GetFz)
            End If
        Next
    End Sub


End Class

''' <summary>
''' Same save/load store as clsPalResult, keyed by ILAST alone; Load throws if that ILAST was never
''' saved.
''' </summary>
Public Class clsPalGruppDeformationer

    Private Lista As Dictionary(Of Integer, clsPalResultData)

    Public Sub New()
        Lista = New Dictionary(Of Integer, clsPalResultData)
    End Sub

    Public Sub Clear()
        Lista.Clear()
    End Sub

    Public Sub Save(ByRef ILAST As Integer, ByRef Def() As Single)
        Dim Data As New clsPalResultData(Def)
        If Lista.ContainsKey(ILAST) Then
            Lista(ILAST) = Data
        Else
            Lista.Add(ILAST, Data)
        End If
    End Sub

    Public Sub Load(ByRef ILAST As Integer, ByRef Def() As Single)
        Dim Data As clsPalResultData = Lista(ILAST)
        Data.getdata(Def)
    End Sub

End Class


Public Class clsPalTypData

    Public isInspand As Boolean
    Public Emodul As Single
    Public Gmodul As Single
    Public Area As Single
    Public Ix As Single
    Public kv As Single
    Public Diam As Single
    Public bx As Single
    Public by As Single
    Public kd As Single
    Public Li As Single
    Public Le As Single
    Public Grtyp As String
    Public Lengd_ptyp As Single

    Public Sub New(ByVal ePalTyp As PalTyper, ByVal Insp As Boolean, ByVal Emodul As Single,
                   ByVal Gmodul As Single, ByVal Area As Single, ByVal Ix As Single, ByVal kv As Single,
                   ByVal bx As Single, ByVal by As Single, ByVal Grtyp As String, ByVal Nh As Single, ByVal kd As Single, ByVal Lengd_ptyp As Single)
        'PalTypdata
        isInspand = Insp
        Me.Emodul = Emodul
        Me.Gmodul = Gmodul
        Me.bx = bx
        Me.by = by
        Me.kd = kd
        Me.Grtyp = Grtyp
        Me.Lengd_ptyp = Lengd_ptyp
        ' Cirkular treats bx as the diameter, e.g. bx=0.4 gives Area ≈ 0.1257. Rektangular derives
        ' Diam as the circle of equal area, e.g. 0.3×0.3 gives 0.09 and Diam ≈ 0.3385. Only
        ' Generell uses the passed Area, Ix and kv; any other shape leaves them 0.
        Select Case ePalTyp
            Case PalTyper.Cirkular
                Me.Ix = Math.PI * bx ^ 4 / 64
                Me.Area = Math.PI * bx ^ 2 / 4
                Diam = bx
                Me.kv = 0.098 * Diam ^ 4
            Case PalTyper.Rektangular
                Me.Ix = bx * by ^ 3 / 12
                Me.Area = bx * by
                Diam = Math.Sqrt(Me.Area / Math.PI * 4)
                Me.kv = 0.14 * Diam ^ 4
            Case PalTyper.Generell
                Diam = bx
                Me.Area = Area
                Me.Ix = Ix
                Me.kv = kv
        End Select

        ' Only one of Li and Le is set, chosen by Grtyp; e.g. 4·E·Ix/kd = 16 gives Le = 2. The
        ' moment functions divide by Le, so they need a nonzero Le.
        Li = 0 : Le = 0

        If Grtyp = "F" Then '  fri
            Li = 1.8 * (Emodul * Me.Ix / Nh) ^ 0.2
        ElseIf Grtyp = "K" Then '  kon
            Le = (4 * Emodul * Me.Ix / kd) ^ 0.25
        End If


    End Sub

    ''' <summary>
    ''' Parameters are untyped and converted on use; My enters with opposite sign here, while Mx in
    ''' Deltayz does not.
    ''' </summary>
    Public Function DeltaXz(ByVal zkrd, ByVal Vx, ByVal My) As Single
        Return yF(zkrd, Vx, Le, kd) + yM(zkrd, -My, Le, kd)
    End Function
    Public Function Deltayz(ByVal zkrd, ByVal Vy, ByVal Mx) As Single
        Return yF(zkrd, Vy, Le, kd) + yM(zkrd, Mx, Le, kd)
    End Function
    ''' <summary>
    ''' At zkrd=0, Beta is 0 and Alpha2 is 1, so Mxz(0) = Mx and Myz(0) = My; deeper values decay.
    ''' </summary>
    Public Function Mxz(ByVal zkrd, ByVal Vy, ByVal Mx) As Single
        Return MF(zkrd, Vy, Le, kd) + MM(zkrd, Mx, Le, kd)
    End Function
    Public Function Myz(ByVal zkrd, ByVal Vx, ByVal My) As Single
        Return MF(zkrd, -Vx, Le, kd) + MM(zkrd, My, Le, kd)
    End Function
    ''' <summary>
    ''' At x=0 Delta is 1, so the value is 2F/(Le·kd); yM likewise gives 2M/(Le²·kd).
    ''' </summary>
    Public Shared Function yF(x As Single, F As Single, Le As Single, kd As Single)
        Return 2 * F / (Le * kd) * Delta(x, Le)
    End Function

    Public Shared Function yM(x As Single, M As Single, Le As Single, kd As Single)
        Return 2 * M / (Le ^ 2 * kd) * Gamma(x, Le)
    End Function
    Public Shared Function MF(x As Single, F As Single, Le As Single, kd As Single)
        Return F * Le * Beta(x, Le)
    End Function
    Public Shared Function MM(x As Single, M As Single, Le As Single, kd As Single)
        Return M * Alpha2(x, Le)
    End Function
    ''' <summary>
    ''' All four functions decay by a factor of e per Le of depth. Their first zeros past x=0 are at
    ''' π/4·Le (Gamma), π/2·Le (Delta), 3π/4·Le (Alpha2) and π·Le (Beta).
    ''' </summary>
    Public Shared Function Alpha2(x As Single, Le As Single) As Single
        ' Returns Alpha2(x) = exp(-Lamda.x) * (cos(Lamda.x) +  sin(Lamda.x))
        Return Math.Exp(-x / Le) * (Math.Cos(x / Le) + Math.Sin(x / Le))
    End Function
    Public Shared Function Beta(x As Single, Le As Single) As Single
        Return Math.Exp(-x / Le) * Math.Sin(x / Le)
    End Function
    Public Shared Function Delta(x As Single, Le As Single) As Single
        ' Returns Delta(x) = exp(-x / Le) * cos(x / Le)
        Return Math.Exp(-x / Le) * Math.Cos(x / Le)
    End Function
    Public Shared Function Gamma(x As Single, Le As Single) As Single
        ' Returne Gamma(x) = exp(-x / Le) * ( cos(x / Le) - sin(x / Le))
        Return Math.Exp(-x / Le) * (Math.Cos(x / Le) - Math.Sin(x / Le))
    End Function

End Class
