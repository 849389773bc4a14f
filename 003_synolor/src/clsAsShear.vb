''' <summary>
''' Manages shear reinforcement zones held in a clsAsShearBuffer, together with a separate
''' dictionary of per-line, per-section shear values. Zones are indexed from 0 to Count-1, and each
''' must be loaded into Data with Load or a LOAD DataAccess before its fields are read.
''' StirrupCapacity and StirrupAmount fill caller-supplied lists with x-coordinates and summed zone
''' values for plotting. DrawStirrups adds outline objects for the zone under the clicked position.
''' The constructor reads two options from the application settings into Data.
''' </summary>
Public Class clsAsShear
    Public Data As clsAsShearBuffer

    Protected Structure ShearKey
        Public Line As Integer
        Public Section As Integer
    End Structure

    ''' <summary>
    ''' One stored record per line and section: d, Vrdc, alpha and Asw, filled by a SAVE and
    ''' returned by a LOAD.
    ''' </summary>
    Protected Structure ShearBufferValue
        Dim d As Single
        Dim Vrdc As Single
        Dim alpha As Single
        Dim Asw As Single
    End Structure

    Dim ShearBuffer As Dictionary(Of ShearKey, ShearBufferValue)

    ''' <summary>
    ''' A pixel position, converted to a coordinate along the construction by DrawStirrups.
    ''' </summary>
    Public Property KlickadX As Single

    ''' <summary>
    ''' Loads the stored settings into Data; the modified flag is read but its result is discarded.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        GetSettings()
        Dim x As Boolean = Modifierad()
    End Sub

    ''' <summary>
    ''' Data must exist before Class_Initialize_Renamed runs, because GetSettings writes into it.
    ''' </summary>
    Public Sub New()
        MyBase.new()
        Data = New clsAsShearBuffer
        ShearBuffer = New Dictionary(Of ShearKey, ShearBufferValue)
        Class_Initialize_Renamed()
    End Sub

    Public Function Count() As Integer

        Return Data.Count()

    End Function

    Public Sub DrawStirrups(ByVal height As Single, ByVal width As Single,
                            ByVal Astop As clsRebar, ByVal AsBottom As clsRebar,
                            ByVal xstart As Integer, zstart As Integer, ByVal scalexy As Single, drawObjects As List(Of clsDrawObject))

        Dim xFell, yFell, xkrd As Single
        Dim delta As Integer
        Dim x, z As List(Of Single)
        Dim n As Integer
        Dim obj As clsDrawObject
        Dim xkrd1 As Single = cyraDex.Construction.Pixel2x(KlickadX)
        Dim d As Single

        For i As Integer = 0 To Data.count - 1
            ' Load makes zone i current, so xBeg, xEnd and AntalSkar below refer to that zone.
            Data.Load(i)
            If Data.xBeg.num <= xkrd1 And xkrd1 <= Data.xEnd.num Then
                d = Data.AntalSkar.num
                ' With d = 4 and width = 300, n = 2 and delta = 150, so two outlines are drawn
                ' side by side; delta is an Integer, so the division result is rounded.
                n = System.Math.Ceiling(d / 2)
                delta = 2 * width / d
                For k As Integer = 0 To n - 1
                    obj = New clsDrawObject
                    x = New List(Of Single)
                    z = New List(Of Single)
                    ' Each outline is a rectangle inset 20 from both sides of its delta-wide slot,
                    ' running between the top and bottom bar levels (ztp scaled by 1000).
                    x.Add(20)
                    z.Add(Astop.cm.ztp(0) * 1000)
                    x.Add(delta - 20)
                    z.Add(Astop.cm.ztp(0) * 1000)
                    x.Add(delta - 20)
                    z.Add(AsBottom.cm.ztp(0) * 1000)
                    x.Add(20)
                    z.Add(AsBottom.cm.ztp(0) * 1000)
                    ' The first outline starts at the left edge of the section, xstart minus half
                    ' the width in paper units; each later one shifts right by one slot.
                    obj.xstartpaper = xstart - width * 0.5 * scalexy + delta * scalexy * k
                    obj.zstartpaper = zstart
                    obj.Geometri(enumBeamcorner.eBeamcornerTR, scalexy, x, z, False)
                    obj.Fill = False
                    obj.LineColour = enumFarg.eBlue
                    drawObjects.Add(obj)
                Next
            End If
        Next

    End Sub

    Public Function Modifierad() As Boolean

        Return Data.Modifierad()

    End Function

    ''' <summary>
    ''' Pushes input parameter id into Data only when something has been modified, and returns that
    ''' modified flag.
    ''' </summary>
    Public Function Modifierad_SetIndataParam(ByRef id As Integer) As Boolean

        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then
            Data.SetIndataParam(id)
        End If

    End Function

    Private Sub Class_Terminate_Renamed()
        SetSettings()
    End Sub


    Private Sub GetSettings()
        ' A stored value of 1 turns each option on, and when nothing is stored the default of 1
        ' turns both on.
        Data.omGeCotTeta.Value = GetSetting(My.Application.Info.AssemblyName, "Setting", "omGeCotTeta", 1) = 1
        Data.omGeDelning.Value = GetSetting(My.Application.Info.AssemblyName, "Setting", "omGeDelningAsv", 1) = 1
    End Sub

    Private Sub SetSettings()
        ' Written under the same keys GetSettings reads, so the options survive between sessions.
        SaveSetting(My.Application.Info.AssemblyName, "Setting", "omGeCotTeta", CInt(Data.omGeCotTeta.lValue))
        SaveSetting(My.Application.Info.AssemblyName, "Setting", "omGeDelningAsv", CInt(Data.omGeDelning.lValue))
    End Sub

    ''' <summary>
    ''' Builds one point per section of the current line, then adds the Vrds capacity of every zone
    ''' that covers that section, and finally scales the sums by 1000.
    ''' </summary>
    Public Sub StirrupCapacity(ByRef fxkrd As List(Of Single), ByRef fAs As List(Of Single))
        Dim fxkrdStart As Single
        Dim lSnitt As Integer
        Dim fsigmacp As Single, fxkrd1 As Single, fxkrd2 As Single, falphacw As Single
        Dim flabdasv As Single, fprefstirr As Single, fstirrdim As Single, fRkp As Single
        Dim fVrds As Single
        Dim fd As Single
        Dim szTxt As String = Nothing
        Dim iLine As Integer = cyraDex.Construction.CurrentReinforcment.Lines.current
        Dim Section As Integer
        ' Sets the path's line before Load(Section) so that the section coordinates come from the
        ' current line.
        cyraDex.Construction.Geometry.path.Line = iLine
        For Section = 0 To cyraDex.Construction.CurrentReinforcment.NoOfSections - 1
            cyraDex.Construction.Geometry.path.Load(Section)
            fxkrd.Add(cyraDex.Construction.Geometry.path.scrd.num)
            fAs.Add(0)
        Next
        For i As Integer = 0 To Data.count - 1
            Data.DataAccess(i, lSnitt, falphacw, fxkrd1, fxkrd2, fprefstirr, flabdasv, fstirrdim, fRkp, fxkrdStart, szTxt, "LOAD")
            For iSektion As Integer = 0 To fxkrd.Count - 1
                ' The 0.01 tolerance on both sides lets sections lying on a zone boundary count as
                ' covered.
                If fxkrd1 - 0.01F < fxkrd(iSektion) And fxkrd(iSektion) < fxkrd2 + 0.01F Then
                    ' The list index equals the section number because fxkrd was filled in section
                    ' order, so it can index the shear buffer directly.
                    fd = cyraDex.Construction.CurrentReinforcment.ShearBuffer.d(iLine, iSektion)
                    fAs(iSektion) = fAs(iSektion) + cyraDex.Construction.DimConcreteULS.Vrds(fprefstirr, fstirrdim, fRkp, fd)
                End If
            Next
        Next
        For i As Integer = 0 To fxkrd.Count - 1
            fAs(i) = fAs(i) * 1000.0
        Next
    End Sub

    ''' <summary>
    ''' Builds the x points for a stepped curve: 0, the total length, and each zone boundary plus
    ''' and minus 0.01. Points are merged, sorted, and given the sum of fprefstirr from zones that
    ''' strictly contain them, then scaled by 1000^2. For a zone from 1.0 to 3.0 the points are
    ''' 0.99, 1.01, 2.99 and 3.01; only 1.01 and 2.99 receive that zone's value, so the curve steps
    ''' at both ends.
    ''' </summary>
    Public Sub StirrupAmount(ByRef fxkrd As List(Of Single), ByRef fAs As List(Of Single))
        Dim lSnitt As Integer
        Dim fxkrd1 As Single, fxkrd2 As Single, falphacw As Single
        Dim fsigmacp As Single, flabdasv As Single, fprefstirr As Single, fstirrdim As Single, fRkp As Single
        Dim eps As Single = 1 / 1000
        Dim d As Single = 1 / 100
        Dim fxkrdStart As Single
        Dim szTxt As String = Nothing
        Dim x As Single = 0
        Addxkrd(x, fxkrd)
        x = cyraDex.Construction.CurrentReinforcment.Lengd
        Addxkrd(x, fxkrd)
        For i As Integer = 0 To Data.count - 1
            Data.DataAccess(i, lSnitt, falphacw, fxkrd1, fxkrd2, fprefstirr, flabdasv, fstirrdim, fRkp, fxkrdStart, szTxt, "LOAD")
            x = fxkrd1 - d
            Addxkrd(x, fxkrd)
            x = fxkrd1 + d
            Addxkrd(x, fxkrd)

            x = fxkrd2 - d
            Addxkrd(x, fxkrd)
            x = fxkrd2 + d
            Addxkrd(x, fxkrd)
        Next
        ' Sorting is needed because points are appended zone by zone, not in x order, and fAs is
        ' built to match the sorted positions.
        fxkrd.Sort()
        For i As Integer = 0 To fxkrd.Count - 1
            fAs.Add(0)
        Next
        For i As Integer = 0 To Data.count - 1
            Data.DataAccess(i, lSnitt, falphacw, fxkrd1, fxkrd2, fprefstirr, flabdasv, fstirrdim, fRkp, fxkrdStart, szTxt, "LOAD")
            For iSektion As Integer = 0 To fxkrd.Count - 1
                ' Strict comparisons with no tolerance, unlike StirrupCapacity, so points lying
                ' exactly on a boundary are excluded.
                If fxkrd1 < fxkrd(iSektion) And fxkrd(iSektion) < fxkrd2 Then
                    fAs(iSektion) = fAs(iSektion) + fprefstirr
                End If
            Next
        Next
        For i As Integer = 0 To fxkrd.Count - 1
            fAs(i) = fAs(i) * 1000 ^ 2
        Next
    End Sub

    ''' <summary>
    ''' Rounds to three decimals before the duplicate check, so 1.0004 and 1.0 become one point.
    ''' </summary>
    Private Sub Addxkrd(ByRef fx As Single, ByRef fxkrd As List(Of Single))
        Dim xsektion As Single = Math.Round(fx * 1000) / 1000
        If Not fxkrd.Contains(xsektion) Then
            fxkrd.Add(xsektion)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same command protocol as the error buffer but has no INIT. A LOAD of a missing key
    ''' returns False and leaves the arguments unchanged.
    ''' </summary>
    Public Function DataAccess(ByRef Line As Integer, ByRef Section As Integer, ByRef d As Single, ByRef Vrdc As Single,
                               ByRef alpha As Single, ByRef Asw As Single, ByRef szComnd As String)

        Dim key As ShearKey
        key = New ShearKey
        key.Line = Line
        key.Section = Section
        If szComnd = "LOAD" Then
            If ShearBuffer.ContainsKey(key) Then
                Dim v = ShearBuffer.Item(key)
                d = v.d
                Vrdc = v.Vrdc
                alpha = v.alpha
                Asw = v.Asw
                Return True
            Else
                Return False
            End If

        ElseIf szComnd = "SAVE" Then
            Dim v As ShearBufferValue
            v.d = d
            v.Vrdc = Vrdc
            v.alpha = alpha
            v.Asw = Asw
            ' Replaces an existing entry rather than calling Add, which would throw on a duplicate
            ' key.
            If ShearBuffer.ContainsKey(key) Then
                ShearBuffer(key) = v
            Else
                ShearBuffer.Add(key, v)
            End If
            Return True
        Else
            Return False
        End If

    End Function

End Class
