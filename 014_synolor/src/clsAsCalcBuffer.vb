''' <summary>
''' Keeps the top and bottom rebar objects and converts a section number into the key that the
''' base-class lookups expect. Report uses these objects to write the reinforcement result table. It
''' writes a heading, then a column header chosen by whether the section type is a beam, then one
''' row for the top reinforcement and one for the bottom. A last row with the compression zone
''' height is added only when that height is not zero. Lengths are multiplied by 1000 and areas by
''' 1000000 so they match the mm and mm2 units in the headers.
''' </summary>
Public Class clsAsCalcBuffer
    Inherits clsAsCalcBuffer_bas

    ''' <summary>
    ''' The key holds only the section number, and DataAccess and BarPerLayer fill it the same way,
    ''' so data stored through one call and read through another are matched by the same section.
    ''' </summary>
    Friend Structure AsCalcBufferKey
        Public Section As Integer

    End Structure

    ''' <summary>
    ''' Keeps references to the given rebar objects, so Report later reads whatever values the
    ''' caller has last put into them.
    ''' </summary>
    Public Sub New(ByVal AsTop As clsRebar, ByVal AsBottom As clsRebar)
        Me.AsTop = AsTop
        Me.AsBottom = AsBottom
    End Sub

    ''' <summary>
    ''' The ByRef values and the command string are passed straight on to the base class; calc uses
    ''' this with the command "SAVE" for section 1.
    ''' </summary>
    Public Overloads Sub DataAccess(ByVal section As Integer, ByRef Dtop As Single, ByRef AreaTop As Single, ByRef Dbottom As Single, ByRef AreaBottom As Single, ByRef szComnd As String)
        Dim key As AsCalcBufferKey
        key.Section = section
        DataAccessbas(key, Dtop, AreaTop, Dbottom, AreaBottom, szComnd)
    End Sub

    Public Overloads Sub BarPerLayer(ByVal isection As Integer, section As clsSection, ByRef szBarPerLayerTop As String(), ByRef szBarPerLayerBottom As String())
        Dim key As AsCalcBufferKey
        key.Section = isection
        BarPerLayerbas(key, section, szBarPerLayerTop, szBarPerLayerBottom)
    End Sub


    ''' <summary>
    ''' NEd comes before MEd here, but in the written row MEd is printed first.
    ''' </summary>
    Public Overloads Sub Report(ByVal NEd As Single, ByVal MEd As Single, ByVal en As Single, Section As clsSection, ByVal Z As Single)
        Dim col(0 To 5) As String
        col(0) = "Armeringsmängder .............................................@"
        col(1) = "Läge   MEd    NEd   en    d    As  Ntot Antal järn i lager nr  "
        col(2) = "       kNm     kN   mm   mm   mm2  st   1  2  3  4  5  6  7  8 "
        col(3) = "Läge   MEd    NEd   en    d    As   delning                    "
        col(4) = "       kNm     kN   mm   mm   mm2     mm                       "
        col(5) = "Tryckzonens höjd.........................................     mm"

        cyraDex.Doc.BeginTable(5)

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(col(0))
        ' A beam gets columns for the bar count in each layer; any other section type gets a
        ' spacing column instead.
        If clsSecType.beam() Then
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddText(col(1))
            cyraDex.Doc.AddText(col(2))
        Else
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddText(col(3))
            cyraDex.Doc.AddText(col(4))
        End If

        ' Each slot starts as three spaces, so a layer that BarPerLayer leaves unset prints as a
        ' blank column three characters wide, matching the "1  2  3" header spacing. Only indices
        ' 0 to 7 are printed.
        Dim szBarPerLayerTop(0 To 8) As String
        Dim szBarPerLayerBottom(0 To 8) As String
        szBarPerLayerTop(0) = "   "
        szBarPerLayerTop(1) = "   "
        szBarPerLayerTop(2) = "   "
        szBarPerLayerTop(3) = "   "
        szBarPerLayerTop(4) = "   "
        szBarPerLayerTop(5) = "   "
        szBarPerLayerTop(6) = "   "
        szBarPerLayerTop(7) = "   "
        szBarPerLayerTop(8) = "   "

        szBarPerLayerBottom(0) = "   "
        szBarPerLayerBottom(1) = "   "
        szBarPerLayerBottom(2) = "   "
        szBarPerLayerBottom(3) = "   "
        szBarPerLayerBottom(4) = "   "
        szBarPerLayerBottom(5) = "   "
        szBarPerLayerBottom(6) = "   "
        szBarPerLayerBottom(7) = "   "
        szBarPerLayerBottom(8) = "   "
        ' Section 1 is used here, the same section number under which calc saves its results.
        BarPerLayer(1, Section, szBarPerLayerTop, szBarPerLayerBottom)

        ' There are 15 format codes for 15 values: the label, MEd, NEd, en, d, As, the bar count
        ' and eight layer strings.
        Dim Top(0 To 14) As String
        Top(0) = "A"
        Top(1) = "F8.1"
        Top(2) = "F7.1"
        Top(3) = "F5.0"
        Top(4) = "F5.0"
        Top(5) = "F6.0"
        Top(6) = "I4"
        Top(7) = "A"
        Top(8) = "A"
        Top(9) = "A"
        Top(10) = "A"
        Top(11) = "A"
        Top(12) = "A"
        Top(13) = "A"
        Top(14) = "A"

        ' There are 13 codes for 12 values, because 20X takes no value; its width of 20 equals
        ' 8+7+5, the widths of MEd, NEd and en in the top row, so d, As and the counts line up
        ' under the top row.
        Dim Bottom(0 To 12) As String
        Bottom(0) = "A"
        Bottom(1) = "20X"
        Bottom(2) = "F5.0"
        Bottom(3) = "F6.0"
        Bottom(4) = "I4"
        Bottom(5) = "A"
        Bottom(6) = "A"
        Bottom(7) = "A"
        Bottom(8) = "A"
        Bottom(9) = "A"
        Bottom(10) = "A"
        Bottom(11) = "A"
        Bottom(12) = "A"

        If clsSecType.beam() Then
            ' Values are converted for printing; for example, d = 0.45 gives 450 and Area =
            ' 0.00157 gives 1570 mm2.
            cyraDex.Doc.AddWrite(Top, "ök", MEd, NEd, en * 1000, AsTop.d * 1000, AsTop.Area * 1000000.0, AsTop.NoOfBars, szBarPerLayerTop(0), szBarPerLayerTop(1), szBarPerLayerTop(2), szBarPerLayerTop(3), szBarPerLayerTop(4), szBarPerLayerTop(5), szBarPerLayerTop(6), szBarPerLayerTop(7))
        Else
            cyraDex.Doc.AddWrite(Top, "ök", MEd, NEd, en * 1000, AsTop.d * 1000, AsTop.Area * 1000000.0, AsTop.NoOfBars, szBarPerLayerTop(0), szBarPerLayerTop(1), szBarPerLayerTop(2), szBarPerLayerTop(3), szBarPerLayerTop(4), szBarPerLayerTop(5), szBarPerLayerTop(6), szBarPerLayerTop(7))
        End If

        If clsSecType.beam() Then
            cyraDex.Doc.AddWrite(Bottom, "uk", AsBottom.d * 1000, AsBottom.Area * 1000000.0, AsBottom.NoOfBars, szBarPerLayerBottom(0), szBarPerLayerBottom(1), szBarPerLayerBottom(2), szBarPerLayerBottom(3), szBarPerLayerBottom(4), szBarPerLayerBottom(5), szBarPerLayerBottom(6), szBarPerLayerBottom(7))
        Else
            cyraDex.Doc.AddWrite(Bottom, "uk", AsBottom.d * 1000, AsBottom.Area * 1000000.0, AsBottom.NoOfBars, szBarPerLayerBottom(0), szBarPerLayerBottom(1), szBarPerLayerBottom(2), szBarPerLayerBottom(3), szBarPerLayerBottom(4), szBarPerLayerBottom(5), szBarPerLayerBottom(6), szBarPerLayerBottom(7))
        End If

        ' The height is rounded to whole millimetres first; for example, Z = 0.0004 rounds to 0
        ' and the row is left out.
        If Math.Round(Z * 1000) > 0 Then
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddWrite(New String() {"A", "T55", "I5"}, col(5), Math.Round(Z * 1000))
        End If
    End Sub

End Class
