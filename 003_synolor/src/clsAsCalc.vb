''' <summary>
''' Keeps the computed top and bottom longitudinal reinforcement for one path type, indexed by line
''' and section, and turns it into a printed table and plot series. Depths and areas live in a
''' clsAsCalcBuffer built from the top and bottom rebar objects. Status codes live in a
''' clsAsCalcErrorBuffer, and every call to it passes this object's path type. ReportLayer reads
''' both buffers for each printed section and writes one table row. The Amount family and the series
''' methods read areas for one or several lines and multiply by 1000^2, giving the mm2 units named
''' in the report headers.
''' </summary>
Public Class clsAsCalc

    ''' <summary>
    ''' Passed by reference into every error-buffer call, so a successful LOAD overwrites this field
    ''' with the stored path type.
    ''' </summary>
    Private ePathType As enumPathType
    Private AsCalc As clsAsCalcBuffer
    Public AsCalcError As New clsAsCalcErrorBuffer
    ''' <summary>
    ''' Printed as the heading text above the table in ReportLayer.
    ''' </summary>
    Public Property RubResult As String

    ''' <summary>
    ''' The rebar objects are handed to the buffer, which keeps them for its layer calculations.
    ''' </summary>
    Sub New(ByVal PathType As enumPathType, ByRef AsTop As clsRebar, ByRef AsBottom As clsRebar)
        ePathType = PathType
        AsCalc = New clsAsCalcBuffer(AsTop, AsBottom)
    End Sub

    Public Sub Clear()
        AsCalc.Clear()
    End Sub

    ''' <summary>
    ''' Forwards unchanged to the buffer, which packs line and section into a key and passes the
    ''' command string on to its base storage.
    ''' </summary>
    Public Function DataAccess(ByRef lLinje As Integer, ByRef lSnitt As Integer, ByRef Dok As Single, ByRef Asok As Single, ByRef Duk As Single, ByRef Asuk As Single, ByRef szComnd As String)
        Return AsCalc.DataAccess(lLinje, lSnitt, Dok, Asok, Duk, Asuk, szComnd)
    End Function

    ''' <summary>
    ''' Because ePathType is a field passed by reference, a LOAD here can change the path type used
    ''' by later calls.
    ''' </summary>
    Public Function Errmsg(ByRef lLinje As Integer, ByRef lSnitt As Integer, ByRef iError As enumRebarStatusCode, ByRef szComnd As String)
        Return AsCalcError.DataAccess(lLinje, lSnitt, ePathType, iError, szComnd)
    End Function

    Public Sub ReportLayer(ByRef Lines As List(Of Integer), ByRef lAntalSnitt As Integer, ByRef Section As clsSection)

        Dim Dok, Asok, Duk, Asuk As Single
        Dim iError As enumRebarStatusCode
        ' Row 0 holds the column titles; row 1 gives layer columns in mm and row 2 gives them as
        ' piece counts.
        Dim lablesSv As String() = ({"Linj Sek d,ök as,ök lager,ök........ d,uk as,uk lager,uk.....",
                                    " st  st   mm    mm2  mm  mm  mm  mm   mm    mm2  mm  mm  mm  mm",
                                    " st  st   mm    mm2  st  st  st  st   mm    mm2  st  st  st  st"})
        Dim lablesEn As String() = ({"Line Sec  d,t  as,t layers,top....... d,b   as,b layers,bot....",
                                    " no  no   mm    mm2  mm  mm  mm  mm   mm    mm2  mm  mm  mm  mm",
                                    " no  no   mm    mm2  pc  pc  pc  pc   mm    mm2  pc  pc  pc  pc"})

        ' IIf builds both arrays and returns Object, which is converted back to a string array.
        Dim lables As String() = IIf(clsfrm.CurrentLanguage = enumLanguage.Sv, lablesSv, lablesEn)

        ' BarPerLayer writes top-layer text into Tab and bottom-layer text into Tabtop; only
        ' elements 0 to 3 of each are printed.
        Dim Tab(10), Tabtop(10) As String
        Dim Matt As typeSectionGeometry

        ' Starts a new page with the RubResult heading and opens the table before any rows are
        ' written.
        cyraDex.Doc.NewPage(10)
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(RubResult)
        cyraDex.Doc.BeginTable(5)

        For Each iLn In Lines
            For iNr As Integer = 0 To lAntalSnitt - 1
                ' Only sections flagged in the report settings get a row; the others are skipped
                ' for every line.
                If cyraDex.Construction.Reportstd.omUtSnitt(iNr) Then
                    ' PrintHeading decides when the column titles are due; the unit row is the
                    ' count version for beams and the mm version otherwise.
                    If cyraDex.Doc.PrintHeading(1) Then
                        cyraDex.Doc.AddRows(1)
                        cyraDex.Doc.AddText(lables(0))
                        If cyraDex.Construction.Geometry.path.omBalk Then
                            cyraDex.Doc.AddText(lables(2))
                        Else
                            cyraDex.Doc.AddText(lables(1))
                        End If
                    End If
                    ' Loads the stored status for this line and section into iError before the row
                    ' is built.
                    AsCalcError.DataAccess(iLn, iNr, ePathType, iError, "LOAD")
                    AsCalc.DataAccess(iLn, iNr, Dok, Asok, Duk, Asuk, "LOAD")
                    ' The max-envelope geometry is copied into Section before BarPerLayer, which
                    ' receives that section to split the bars into layers.
                    cyraDex.Construction.Geometry.path.GetMatt(iLn, iNr, enumEnvelope.max, Matt)
                    Section.Matt = Matt
                    AsCalc.BarPerLayer(iLn, iNr, Section, Tab, Tabtop)
                    ' Depths are scaled by 1000 and areas by 1000^2, the section number is printed
                    ' 1-based, and T37 tabs to the bottom-side columns; for example Dok 0.45
                    ' prints 450 and Asok 0.0012 prints 1200.
                    cyraDex.Doc.AddWrite(({"A", "I3", "F5.0", "F7.0", "A", "A", "A", "A", "T37", "F5.0", "F7.0", "A", "A", "A", "A"}), clsLines.desc4(iLn), iNr + 1, Dok * 1000.0, Asok * 1000 ^ 2, Tab(0), Tab(1), Tab(2), Tab(3), Duk * 1000.0, Asuk * 1000 ^ 2, Tabtop(0), Tabtop(1), Tabtop(2), Tabtop(3))
                End If

            Next
        Next
        cyraDex.Doc.EndTable()

    End Sub


    ''' <summary>
    ''' Returns the buffer value unscaled, in the same units the buffer stores.
    ''' </summary>
    Public Function Amount(ByVal e As enumEnvelope, ByRef lLinje As Integer, ByRef Section As Integer) As Single
        Return AsCalc.Amount(e, lLinje, Section)
    End Function

    Public Function Amountmm2(ByVal e As enumEnvelope, ByRef lLinje As Integer, ByRef Section As Integer) As Single
        Return AsCalc.Amount(e, lLinje, Section) * 1000 ^ 2
    End Function

    ''' <summary>
    ''' Combines one section across several lines: with values 0.001 and 0.002, the average gives
    ''' 1500 and the maximum gives 2000. The maximum starts at 0, so it never falls below zero.
    ''' </summary>
    Public Function Amountmm2(ByVal e As enumEnvelope, ByRef Lines As List(Of Integer), ByRef Section As Integer, Optional ByVal bAverage As Boolean = False) As Single
        Dim lInf As Single = 0

        If bAverage Then
            For Each lLinje In Lines
                lInf += AsCalc.Amount(e, lLinje, Section)
            Next
            Return lInf * 1000 ^ 2 / Lines.Count
        Else
            For Each lLinje In Lines
                lInf = Math.Max(AsCalc.Amount(e, lLinje, Section), lInf)
            Next
            Return lInf * 1000 ^ 2
        End If

    End Function

    ''' <summary>
    ''' Appends one coordinate and one mm2 amount per section of a single line; min-envelope amounts
    ''' are stored with their sign reversed.
    ''' </summary>
    Public Sub Asmm2(ByVal e As enumEnvelope, ByRef line As Integer, ByVal CurrentNoOfSections As Integer, ByRef scrd As List(Of Single), ByRef amount As List(Of Single))
        Dim xkrd, Asm2 As Single
        For Section As Integer = 0 To CurrentNoOfSections - 1
            xkrd = cyraDex.Construction.Geometry.path.GetScrd(line, Section)
            scrd.Add(xkrd)
            If e = enumEnvelope.min Then
                amount.Add(-AsCalc.Amount(e, line, Section) * 1000 ^ 2)
            Else
                amount.Add(AsCalc.Amount(e, line, Section) * 1000 ^ 2)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The section coordinates are taken from lines(0), so lines needs at least one entry.
    ''' </summary>
    Public Sub MaxAsmm2(ByVal e As enumEnvelope, ByRef lines As List(Of Integer), ByVal CurrentNoOfSections As Integer, ByRef scrd As List(Of Single), ByRef amount As List(Of Single))
        Dim xkrd, Asm2 As Single
        For Section As Integer = 0 To CurrentNoOfSections - 1
            xkrd = cyraDex.Construction.Geometry.path.GetScrd(lines(0), Section)
            scrd.Add(xkrd)
            ' Reset for each section so that a section's maximum does not carry over to the next.
            Asm2 = 0
            For Each lLinje In lines
                Asm2 = Math.Max(AsCalc.Amount(e, lLinje, Section), Asm2)
            Next
            If e = enumEnvelope.min Then
                amount.Add(-Asm2 * 1000 ^ 2)
            Else
                amount.Add(Asm2 * 1000 ^ 2)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Like MaxAsmm2, but each section's amount is the mean over all lines; n counts the lines
    ''' summed.
    ''' </summary>
    Public Sub MedelAsmm2(ByVal e As enumEnvelope, ByRef lines As List(Of Integer), ByVal CurrentNoOfSections As Integer, ByRef scrd As List(Of Single), ByRef amount As List(Of Single))
        Dim xkrd, Asm2 As Single
        Dim n As Integer
        For Section As Integer = 0 To CurrentNoOfSections - 1
            xkrd = cyraDex.Construction.Geometry.path.GetScrd(lines(0), Section)
            scrd.Add(xkrd)
            Asm2 = 0
            n = 0
            For Each lLinje In lines
                Asm2 += AsCalc.Amount(e, lLinje, Section)
                n += 1
            Next
            If e = enumEnvelope.min Then
                amount.Add(-Asm2 / n * 1000 ^ 2)
            Else
                amount.Add(Asm2 / n * 1000 ^ 2)
            End If
        Next
    End Sub

End Class
