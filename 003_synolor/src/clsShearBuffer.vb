' Caches shear results in a dictionary keyed by line and section, and turns them into plotted
' series and maxima. Callers write and read a whole record through DataAccess with the command
' "SAVE" or "LOAD". The other getters read the same dictionary, so a value exists only after a
' save for that line and section. The public Get... plot methods pass to GetShearGraphics for one
' line or to GetAsvGraphics for several lines; each fills a coordinate list and a value list with
' one entry per section. Stored values stay unscaled: vd, vc, vi and vs are multiplied by MN2kN on
' the way out, and asv by m22mm2.
Imports VB = Microsoft.VisualBasic

Public Class clsShearBuffer

    Public bShearResultant As Boolean = False
    ''' <summary>
    ''' Multiplier applied to stored shear values when they are plotted, so a stored 0.25 becomes
    ''' 250.
    ''' </summary>
    Const MN2kN As Integer = 1000
    ''' <summary>
    ''' Multiplier applied to asv when it is plotted or reported (the m2 -&gt; mm2 notes below), so
    ''' a stored 0.0003 becomes 300.
    ''' </summary>
    Const m22mm2 As Double = 1000 * 1000.0#

    ''' <summary>
    ''' One stored record per line and section. Save and Load copy the fields one by one, so a new
    ''' field must be added to both of them and to DataAccess.
    ''' </summary>
    Protected Structure ShearBuffer
        Dim X As Single
        Dim D As Single
        Dim Vd As Single
        Dim VC As Single
        Dim VI As Single
        Dim VP As Single
        Dim VS As Single
        Dim FI As Single
        Dim Alpha As Single
        Dim Teta As Single
        Dim asv As Single
        Dim SPB As Single
        Dim SPACE As Single
        Friend AsvFmStatusCode As enumAsvFmStatusCode
    End Structure

    Public Enum enumShearGraphics
        VEd
        VRdc
        VRdcpi
        Vs
        VEd_max
        VEd_mean
        VcMax
        VRdc_mean
        VsMax
        VRds_mean
        asw
        Asw_max
        Asw_mean
    End Enum

    ''' <summary>
    ''' Maps a line/section key to its record, and each key holds at most one record because Save
    ''' replaces an existing entry.
    ''' </summary>
    Private buffer As New Dictionary(Of BufferKey, ShearBuffer)

    Public Sub Clear()
        buffer.Clear()

    End Sub

    ''' <summary>
    ''' Dispatches on szComnd. "LOAD" fills every ByRef argument from the record and returns True,
    ''' or returns False when the key is absent. "SAVE" stores the arguments and returns True. Any
    ''' other command returns False. The result is a boxed Boolean, which callers test with CBool.
    ''' </summary>
    Public Function DataAccess _
     (ByRef Line As Integer, ByRef Section As Integer, ByRef X As Single, ByRef D As Single,
      ByRef Vd As Single, ByRef VC As Single, ByRef VI As Single, ByRef VS As Single, ByRef FI As Single,
      ByRef Alpha As Single, ByRef Teta As Single, ByRef ASV As Single, ByRef SPB As Single, ByRef SPACE As Single,
      ByRef e As enumAsvFmStatusCode, ByRef szComnd As String) As Object

        Dim key As BufferKey = New BufferKey()

        key.Line = Line
        key.Section = Section

        If szComnd = "LOAD" Then
            Return Load(key, X, D, Vd, VC, VI, VS, FI, Alpha, Teta, ASV, SPB, SPACE, e)
        ElseIf szComnd = "SAVE" Then
            Return Save(key, X, D, Vd, VC, VI, VS, FI, Alpha, Teta, ASV, SPB, SPACE, e)
        Else
            Return False
        End If

    End Function

    Private Function Load(ByRef key As BufferKey, ByRef X As Single, ByRef D As Single, ByRef Vd As Single, ByRef VC As Single, ByRef VI As Single,
                          ByRef VS As Single, ByRef FI As Single, ByRef Alpha As Single, ByRef Teta As Single, ByRef ASV As Single,
                          ByRef SPB As Single, ByRef SPACE As Single, ByRef e As enumAsvFmStatusCode) As Boolean


        ' On a miss the ByRef arguments keep whatever the caller passed in, so callers must check
        ' the result before using them.
        If buffer.ContainsKey(key) Then
            Dim temp As ShearBuffer
            temp = buffer(key)

            X = temp.X
            D = temp.D
            Vd = temp.Vd
            VC = temp.VC
            VI = temp.VI
            VS = temp.VS
            FI = temp.FI
            Alpha = temp.Alpha
            Teta = temp.Teta
            ASV = temp.asv
            SPB = temp.SPB
            SPACE = temp.SPACE
            e = temp.AsvFmStatusCode
            Return True
        Else
            Return False
        End If

    End Function

    Private Function Save(ByRef key As BufferKey, ByRef X As Single, ByRef D As Single, ByRef Vd As Single, ByRef VC As Single, ByRef VI As Single,
                          ByRef VS As Single, ByRef FI As Single, ByRef Alpha As Single, ByRef Teta As Single, ByRef ASV As Single,
                          ByRef SPB As Single, ByRef SPACE As Single, ByRef e As enumAsvFmStatusCode) As Boolean


        Dim temp As ShearBuffer
        temp.X = X
        temp.D = D
        temp.Vd = Vd
        temp.VC = VC
        temp.VI = VI
        temp.VS = VS
        temp.FI = FI
        temp.Alpha = Alpha
        temp.Teta = Teta
        temp.asv = ASV
        temp.SPB = SPB
        temp.SPACE = SPACE
        temp.AsvFmStatusCode = e

        ' An existing record for the key is overwritten, so saving twice keeps only the latest
        ' values.
        If buffer.ContainsKey(key) Then
            buffer(key) = temp
        Else
            buffer.Add(key, temp)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Reads only D, Alpha and Teta for one line and section. It returns True when the record
    ''' exists, otherwise False with the arguments unchanged. The return type is undeclared, so the
    ''' Boolean comes back as Object.
    ''' </summary>
    Public Function Load(ByRef Line As Integer, ByRef Section As Integer, ByRef D As Single,
                                ByRef Alpha As Single, ByRef Teta As Single)

        Dim key As BufferKey = New BufferKey()
        key.Line = Line
        key.Section = Section

        If buffer.ContainsKey(key) Then

            Dim temp As ShearBuffer
            temp = buffer(key)

            D = temp.D
            Alpha = temp.Alpha
            Teta = temp.Teta
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Returns the stored asv for the line and section, or 0 when nothing is saved there, so a
    ''' missing section reads the same as a stored zero.
    ''' </summary>
    Public Function asv(ByRef Line As Integer, ByRef Section As Integer) As Single

        Dim key As BufferKey = New BufferKey()
        key.Line = Line
        key.Section = Section

        If buffer.ContainsKey(key) Then
            asv = buffer(key).asv
        Else
            Return 0.0!
        End If

    End Function

    ''' <summary>
    ''' Same lookup as asv, returning the stored D, or 0 when the key is absent.
    ''' </summary>
    Public Function d(ByRef Line As Integer, ByRef Section As Integer) As Single

        Dim key As BufferKey = New BufferKey
        key.Line = Line
        key.Section = Section

        If buffer.ContainsKey(key) Then
            d = buffer(key).D
        Else
            Return 0.0!
        End If

    End Function

    ''' <summary>
    ''' Largest asv across every saved record, unscaled. Because the scan starts from 0, an empty
    ''' buffer or all-negative values give 0.
    ''' </summary>
    Public Function asvmax() As Single

        asvmax = 0.0#

        For Each item As KeyValuePair(Of BufferKey, ShearBuffer) In buffer
            asvmax = Math.Max(item.Value.asv, asvmax)
        Next

        asvmax = asvmax

    End Function

    ''' <summary>
    ''' Largest VC across all records, with the same 0 floor as asvmax.
    ''' </summary>
    Public Function GetVRdcMax() As Single

        GetVRdcMax = 0.0!

        For Each item As KeyValuePair(Of BufferKey, ShearBuffer) In buffer
            GetVRdcMax = Math.Max(item.Value.VC, GetVRdcMax)

        Next

        GetVRdcMax = GetVRdcMax

    End Function

    ''' <summary>
    ''' Largest VS across all records, also floored at 0.
    ''' </summary>
    Public Function GetVRdsMax() As Single

        GetVRdsMax = 0.0!
        For Each item As KeyValuePair(Of BufferKey, ShearBuffer) In buffer
            GetVRdsMax = Math.Max(item.Value.VS, GetVRdsMax)
        Next

        GetVRdsMax = GetVRdsMax

    End Function

    ''' <summary>
    ''' Builds one line's series. First scrd gets a coordinate from GetScrd and amount gets a zero
    ''' for each section. Then each section with a saved record overwrites its zero. amount is
    ''' indexed from 0 by section, so both lists should be passed in empty, and sections never saved
    ''' plot as 0. Kinds not handled in the Select leave every value at 0.
    ''' </summary>
    Private Sub GetShearGraphics(ByRef eShearGraphics As enumShearGraphics, ByRef Line As Integer, ByVal CurrentNoOfSections As Integer,
                            ByRef scrd As List(Of Single), ByRef amount As List(Of Single))

        Dim sign, x, d, vd, vc, vi, vs, fi, alpha, teta, asv As Single
        Dim SPB, SPACE As Single
        Dim AsvFmStatusCode As enumAsvFmStatusCode

        For s = 0 To CurrentNoOfSections - 1
            Dim scrd1 As Single = cyraDex.Construction.Geometry.path.GetScrd(Line, s)
            scrd.Add(scrd1)
            amount.Add(0)
        Next

        For section = 0 To CurrentNoOfSections - 1

            If Not CBool(DataAccess(Line, section, x, d, vd, vc, vi, vs, fi, alpha, teta, asv, SPB, SPACE, AsvFmStatusCode, "LOAD")) Then Continue For

            ' Resistance curves take the sign of vd so they plot on the same side as the action,
            ' and a vd of exactly 0 counts as negative. Example: vd = -0.2, vc = 0.15, vi = 0.05
            ' gives VRdcpi = -(0.15 + 0.05) * 1000 = -200.
            If vd > 0.0# Then sign = 1.0# Else sign = -1.0#

            Select Case eShearGraphics
                Case enumShearGraphics.VEd
                    amount(section) = vd * MN2kN
                Case enumShearGraphics.VRdcpi
                    amount(section) = sign * (vc + vi) * MN2kN
                Case enumShearGraphics.Vs
                    amount(section) = sign * vs * MN2kN
                Case enumShearGraphics.VRdc
                    amount(section) = sign * vc * MN2kN
                Case enumShearGraphics.asw
                    amount(section) = asv * m22mm2
                Case Else

            End Select
        Next

    End Sub

    ''' <summary>
    ''' Combines several lines section by section, taking coordinates from the first line only, so
    ''' the lines are expected to share section positions. For each section, the values of every
    ''' line are gathered into amount(s). A second Select then scales the result and, for the mean
    ''' kinds, divides by c, the number of lines. An empty lines list leaves both lists untouched.
    ''' </summary>
    Private Sub GetAsvGraphics(ByRef eShearGraphics As enumShearGraphics, ByVal lines As List(Of Integer), ByVal CurrentNoOfSections As Integer,
                              ByRef scrd As List(Of Single), ByRef amount As List(Of Single))

        If lines.Count > 0 Then

            Dim sign, x, d, vd, vc, vi, vs, fi, alpha, teta, asv As Single
            Dim SPB, SPACE As Single
            Dim AsvFmStatusCode As enumAsvFmStatusCode

            For s = 0 To CurrentNoOfSections - 1
                Dim scrd1 As Single = cyraDex.Construction.Geometry.path.GetScrd(lines(0), s)
                scrd.Add(scrd1)

                amount.Add(0)

                Dim c As Integer = 0
                For Each Line As Integer In lines
                    DataAccess(Line, s, x, d, vd, vc, vi, vs, fi, alpha, teta, asv, SPB, SPACE, AsvFmStatusCode, "LOAD")
                    c = c + 1
                    Select Case eShearGraphics

                        Case enumShearGraphics.Asw_max
                            amount(s) = Math.Max(asv, amount(s))
                        Case enumShearGraphics.Asw_mean
                            amount(s) = amount(s) + asv
                        Case enumShearGraphics.VEd_max
                            ' Keeps the signed value with the largest magnitude: vd of 0.2 and
                            ' then -0.3 leaves -0.3, which is scaled below to -300.
                            If Math.Abs(vd) > Math.Abs(amount(s)) Then amount(s) = vd
                        Case enumShearGraphics.VEd_mean
                            amount(s) = amount(s) + vd
                        Case enumShearGraphics.VRdc_mean
                            amount(s) = amount(s) + vc
                        Case enumShearGraphics.VRds_mean
                            amount(s) = amount(s) + vs
                    End Select
                Next

                Select Case eShearGraphics
                    Case enumShearGraphics.Asw_max
                        amount(s) = amount(s) * m22mm2
                    Case enumShearGraphics.Asw_mean
                        ' Mean over the lines: asv of 0.0002 and 0.0004 on two lines sums to
                        ' 0.0006, and 0.0006 times 1e6 divided by c = 2 gives 300.
                        amount(s) = amount(s) * m22mm2 / c
                    Case enumShearGraphics.VEd_max
                        amount(s) = amount(s) * MN2kN
                    Case enumShearGraphics.VsMax
                        amount(s) = amount(s) * MN2kN
                    Case enumShearGraphics.VEd_mean
                        amount(s) = amount(s) * MN2kN / c
                    Case enumShearGraphics.VRdc_mean
                        amount(s) = amount(s) * MN2kN / c
                    Case enumShearGraphics.VRds_mean
                        amount(s) = amount(s) * MN2kN / c
                    Case Else

                End Select
            Next
        End If

    End Sub

    Public Sub GetVEd(ByVal line As Integer, ByVal CurrentNoOfSections As Integer,
                         ByRef scrd As List(Of Single), ByRef amount As List(Of Single))

        GetShearGraphics(enumShearGraphics.VEd, line, CurrentNoOfSections, scrd, amount)

    End Sub

    Public Sub GetVRdc(ByVal line As Integer, ByVal CurrentNoOfSections As Integer,
                         ByRef scrd As List(Of Single), ByRef amount As List(Of Single))

        GetShearGraphics(enumShearGraphics.VRdc, line, CurrentNoOfSections, scrd, amount)

    End Sub

    Public Sub GetVRdcpi(ByVal line As Integer, ByVal CurrentNoOfSections As Integer,
                         ByRef scrd As List(Of Single), ByRef amount As List(Of Single))

        GetShearGraphics(enumShearGraphics.VRdcpi, line, CurrentNoOfSections, scrd, amount)

    End Sub

    Public Sub GetVRds(ByVal line As Integer, ByVal CurrentNoOfSections As Integer,
                         ByRef scrd As List(Of Single), ByRef amount As List(Of Single))

        GetShearGraphics(enumShearGraphics.Vs, line, CurrentNoOfSections, scrd, amount)

    End Sub

    Public Sub GetVEd_max(ByVal lines As List(Of Integer), ByVal CurrentNoOfSections As Integer, ByVal scrd As List(Of Single), ByVal amount As List(Of Single))

        GetAsvGraphics(enumShearGraphics.VEd_max, lines, CurrentNoOfSections, scrd, amount)

    End Sub

    Public Sub GetVEd_mean(ByVal lines As List(Of Integer), ByVal CurrentNoOfSections As Integer, ByVal scrd As List(Of Single), ByVal amount As List(Of Single))

        GetAsvGraphics(enumShearGraphics.VEd_mean, lines, CurrentNoOfSections, scrd, amount)

    End Sub

    Public Sub GetVRdc_mean(ByVal lines As List(Of Integer), ByVal CurrentNoOfSections As Integer, ByVal scrd As List(Of Single), ByVal amount As List(Of Single))

        GetAsvGraphics(enumShearGraphics.VRdc_mean, lines, CurrentNoOfSections, scrd, amount)

    End Sub

    Public Sub GetVRds_mean(ByVal lines As List(Of Integer), ByVal CurrentNoOfSections As Integer, ByVal scrd As List(Of Single), ByVal amount As List(Of Single))

        GetAsvGraphics(enumShearGraphics.VRds_mean, lines, CurrentNoOfSections, scrd, amount)

    End Sub

    Public Sub GetAsw(ByVal Line As Integer, ByVal CurrentNoOfSections As Integer, ByVal scrd As List(Of Single), ByVal amount As List(Of Single))

        GetShearGraphics(enumShearGraphics.asw, Line, CurrentNoOfSections, scrd, amount)

    End Sub

    Public Sub GetAsw_max(ByVal lines As List(Of Integer), ByVal CurrentNoOfSections As Integer, ByVal scrd As List(Of Single), ByVal amount As List(Of Single))

        GetAsvGraphics(enumShearGraphics.Asw_max, lines, CurrentNoOfSections, scrd, amount)

    End Sub

    Public Sub GetAsw_mean(ByVal lines As List(Of Integer), ByVal CurrentNoOfSections As Integer, ByVal scrd As List(Of Single), ByVal amount As List(Of Single))

        GetAsvGraphics(enumShearGraphics.Asw_mean, lines, CurrentNoOfSections, scrd, amount)

    End Sub

    ''' <summary>
    ''' Scans line indices 0 to clsLines.Count - 1 and sections 0 to CurrentNoOfSections - 1 through
    ''' asv. Unsaved pairs therefore count as 0, and records outside that range are ignored. The
    ''' peak is then converted to mm2.
    ''' </summary>
    Public Function asw_max(ByVal CurrentNoOfSections As Integer) As Single

        asw_max = 0.0#
        For l = 0 To clsLines.Count - 1
            For s = 0 To CurrentNoOfSections - 1
                asw_max = Math.Max(asw_max, asv(l, s))
            Next s
        Next l

        asw_max = asw_max * m22mm2 ' m2 -> mm2

    End Function

    ''' <summary>
    ''' Same peak as asvmax, but taken over the whole buffer regardless of section count and
    ''' returned in mm2.
    ''' </summary>
    Public Function AsvMaxmm2() As Single

        AsvMaxmm2 = 0.0!
        For Each item As KeyValuePair(Of BufferKey, ShearBuffer) In buffer
            AsvMaxmm2 = Math.Max(AsvMaxmm2, item.Value.asv)
        Next
        AsvMaxmm2 = AsvMaxmm2 * m22mm2 ' m2 -> mm2

    End Function


End Class
