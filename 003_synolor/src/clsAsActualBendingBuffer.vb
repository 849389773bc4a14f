''' <summary>
''' Caches the actual top and bottom reinforcement for each section, keyed by section index, and
''' prints it as a report table. DataAccess is the entry point. "SAVE" stores effective depth and
''' area for both edges, "LOAD" reads them back, and "MAX" scans every cached section for the
''' largest areas. Report walks the sections and loads each one. It then lets BarPerLayerbas load
''' the same section into the two clsRebar objects given to the constructor, so they can lay out
''' bars and describe each layer. Entries stay until init clears the dictionary.
''' </summary>
Public Class clsAsActualBendingBuffer
    Private AsTop As clsRebar
    Private AsBottom As clsRebar
    Private buffer As New Dictionary(Of AsActualBendingKey, AsActualBendingBufferValue)
    ''' <summary>
    ''' Ok fields hold the top edge and Uk fields the bottom edge. Report multiplies D by 1000 and
    ''' As by 1,000,000 to print mm and mm2, so values are kept in metres and square metres.
    ''' </summary>
    Protected Structure AsActualBendingBufferValue
        Dim AsOk As Single
        Dim DOk As Single
        Dim AsUk As Single
        Dim DUk As Single
    End Structure

    Protected Structure AsActualBendingKey
        Dim Section As Integer
    End Structure

    Sub New(ByRef AsTop As clsRebar, ByRef AsBottom As clsRebar)
        Me.AsTop = AsTop
        Me.AsBottom = AsBottom
    End Sub

    ''' <summary>
    ''' The command must match "LOAD", "SAVE" or "MAX" exactly in upper case; any other text does
    ''' nothing and returns False.
    ''' </summary>
    Public Function DataAccess(ByRef Section As Integer,
                               ByRef fDOk As Single,
                               ByRef fAsOk As Single,
                               ByRef fDUk As Single,
                               ByRef fAsUk As Single,
                               ByRef szCOMND As String)
        Dim key As New AsActualBendingKey
        Dim value As AsActualBendingBufferValue

        key.Section = Section

        If (szCOMND = "LOAD") Then
            Return Load(key, fDOk, fAsOk, fDUk, fAsUk)
        ElseIf (szCOMND = "SAVE") Then
            Return Save(key, fDOk, fAsOk, fDUk, fAsUk)
        ElseIf (szCOMND = "MAX") Then
            ' MAX ignores Section and the depths. It starts both areas at 0 and keeps the largest
            ' area from any section, so an empty buffer yields 0; the command returns False.
            ' Example: top areas 0.0008 and 0.0012 give fAsOk = 0.0012.
            fAsOk = 0
            fAsUk = 0
            For Each kValPair In buffer
                value = kValPair.Value
                fAsOk = Math.Max(fAsOk, value.AsOk)
                fAsUk = Math.Max(fAsUk, value.AsUk)
            Next kValPair
        End If

        Return (False)

    End Function

    Public Sub init()
        buffer.Clear()
    End Sub

    ''' <summary>
    ''' When the section was never saved, this returns False and leaves every output untouched.
    ''' </summary>
    Private Function Load(ByVal key As AsActualBendingKey,
                          ByRef fDOk As Single,
                          ByRef fAsOk As Single,
                          ByRef fDUk As Single,
                          ByRef fAsUk As Single)

        Dim value As AsActualBendingBufferValue

        If (buffer.ContainsKey(key) = True) Then
            value = buffer(key)
            fAsOk = value.AsOk
            fDOk = value.DOk
            fAsUk = value.AsUk
            fDUk = value.DUk
            Return (True)
        End If

        Return (False)
    End Function

    Private Function Save(ByVal key As AsActualBendingKey,
                         ByRef fDOk As Single,
                         ByRef fAsOk As Single,
                         ByRef fDUk As Single,
                         ByRef fAsUk As Single)

        Dim value As AsActualBendingBufferValue

        value.AsOk = fAsOk
        value.DOk = fDOk
        value.AsUk = fAsUk
        value.DUk = fDUk

        If (buffer.ContainsKey(key) = True) Then
            buffer(key) = value
        Else
            buffer.Add(key, value)
        End If

        Return (True)

    End Function
    ''' <summary>
    ''' Only Lines(0) is used, so the list needs at least one item. Sections are indexed from 0 and
    ''' printed from 1.
    ''' </summary>
    Public Sub Report(ByVal Lines As List(Of Integer),
                      ByRef lAntalSnitt As Integer, ByRef section As clsSection)
        Dim AsTop As Single
        Dim AsBottom As Single
        Dim DTop As Single
        Dim DBottom As Single
        Dim szTitle As String()
        Dim sectionGeometry As typeSectionGeometry
        ' These 11-slot arrays are reused for every section; only the first four per edge are
        ' printed.
        Dim barLayerTop(10) As String
        Dim barLayerBottom(10) As String

        Dim szTitle1() As String = {"Actual longitudinal reinforcement (top/bottom)...............@",
                                    " Sec  d,t  as,t layers,top....... d,b   as,b layers,bot.....",
                                    " no   mm    mm2  mm  mm  mm  mm   mm    mm2  mm  mm  mm  mm",
                                    " no   mm    mm2  pc  pc  pc  pc   mm    mm2  pc  pc  pc  pc"
                                    }

        Dim szTitleSv() As String = {"Inlagd längsarmering.........................................@",
                                    " Sek  d,ök as,ök lager,ök....... d,uk as,uk lager,uk.......",
                                    " nr   mm    mm2  mm  mm  mm  mm   mm    mm2  mm  mm  mm  mm",
                                    " nr   mm    mm2  st  st  st  st   mm    mm2  st  st  st  st"
                                    }

        ' Row 0 is the title. Row 3 (piece counts) heads beam paths, and row 2 (millimetres) heads
        ' all others.
        If (clsfrm.CurrentLanguage = enumLanguage.Sv) Then
            szTitle = szTitleSv
        Else
            szTitle = szTitle1
        End If

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(szTitle(0))
        cyraDex.Doc.BeginTable(5)

        For i As Integer = 0 To lAntalSnitt - 1
            If (cyraDex.Construction.Reportstd.omUtSnitt(i) = True) Then
                If (cyraDex.Doc.PrintHeading(1) = True) Then
                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(szTitle(1))
                    If (cyraDex.Construction.Geometry.path.omBalk = True) Then
                        cyraDex.Doc.AddText(szTitle(3))
                    Else
                        cyraDex.Doc.AddText(szTitle(2))
                    End If
                End If
                ' A section with no saved values prints the numbers left from the previous printed
                ' section, because Load leaves the outputs unchanged.
                Me.DataAccess(i, DTop, AsTop, DBottom, AsBottom, "LOAD")
                Call cyraDex.Construction.Geometry.path.GetMatt(Lines(0), i, enumEnvelope.min, sectionGeometry)
                section.Matt = sectionGeometry
                Call BarPerLayerbas(i, section, barLayerTop, barLayerBottom)

                ' Each format code pairs with one value, except "T33", which has none. Example:
                ' DTop 0.45 and AsTop 0.001257 print as 450 and 1257.
                cyraDex.Doc.AddWrite(New String() {"I4", "F5.0", "F7.0", "A", "A", "A", "A",
                                    "T33", "F5.0", "F7.0", "A", "A", "A", "A"},
                                    i + 1, DTop * 1000.0R, AsTop * 1000000.0R,
                                    barLayerTop(0), barLayerTop(1), barLayerTop(2), barLayerTop(3),
                                    DBottom * 1000.0R, AsBottom * 1000000.0R,
                                    barLayerBottom(0), barLayerBottom(1), barLayerBottom(2), barLayerBottom(3))

            End If
        Next i
        cyraDex.Doc.EndTable()

    End Sub

    ''' <summary>
    ''' Loads the section straight into the d and Area members of the shared top and bottom clsRebar
    ''' objects. Each one then rebuilds its bars for the section height and geometry before its
    ''' layer text is read.
    ''' </summary>
    Protected Sub BarPerLayerbas(ByRef iSection As Integer, Section As clsSection,
                                        ByRef szBarPerLayerTop() As String,
                                        ByRef szBarPerLayerBottom() As String)
        Dim iLayer As Integer
        Call Me.DataAccess(iSection, AsTop.d, AsTop.Area, AsBottom.d, AsBottom.Area, "LOAD")

        Call AsTop.Init(Section.h.num)
        Call AsTop.GenerateBars(Section)
        Call AsBottom.Init(Section.h.num)
        Call AsBottom.GenerateBars(Section)

        Call AsTop.LayerText()

        ' Blanking both arrays first stops layers from the previous section in Report's loop from
        ' showing when this section has fewer layers.
        For iLayer = 0 To szBarPerLayerTop.Count - 1
            szBarPerLayerTop(iLayer) = Nothing
        Next iLayer

        For iLayer = 0 To szBarPerLayerBottom.Count - 1
            szBarPerLayerBottom(iLayer) = Nothing
        Next iLayer

        iLayer = 0
        ' Layer texts are copied in order until the array is full; any further layers are dropped.
        For Each szBarInLayer As String In AsTop.LayerText()
            szBarPerLayerTop(iLayer) = szBarInLayer
            iLayer = iLayer + 1
            If (iLayer > szBarPerLayerTop.Length - 1) Then
                Exit For
            End If
        Next

        iLayer = 0
        For Each szBarInLayer As String In AsBottom.LayerText()
            szBarPerLayerBottom(iLayer) = szBarInLayer
            iLayer = iLayer + 1
            If (iLayer > szBarPerLayerBottom.Length - 1) Then
                Exit For
            End If
        Next

    End Sub
End Class
