' Parses a plain-text results report in which reaction rows sit under Bearing and Boundary heading
' lines. ReadBearing reads FilePath once and maps each heading's one-digit index to the heading
' text in Bearing. ReadFile(id) reads the same FilePath again and keeps only the rows under the
' heading whose index equals id. It tracks the current load case from each Load Case line and
' turns each Max/Min/Value result row into a semicolon line for a .csv written beside the input.
' Each result row whose numbers differ from the row before becomes a record in
' cyraDex.Construction.Lasteffekt.Snittkrafter, and Antal receives the record count at the end.
Option Strict Off
Option Explicit On

Public Class clsReadBrigadeOutputFile
    ''' <summary>
    ''' Field positions in a split result row: after the heading, load case and keyword fields, the
    ''' forces for x, y and z sit at 5 to 7 and the moments for x, y and z at 8 to 10.
    ''' </summary>
    Enum enumBrigade
        eRF1_x = 5
        eRF2_y = 6
        eRFZ_z = 7
        eRM1_x = 8
        eRM2_y = 9
        eRMZ_z = 10
    End Enum
    Private fileTXT As clsFileXMLBuffert
    Private fileTXTOut As clsFileXMLBuffert

    ''' <summary>
    ''' Maps the one-digit index read from each heading line to that heading's text. ReadBearing
    ''' fills it, and the first heading seen for an index wins.
    ''' </summary>
    Public Bearing As Dictionary(Of Integer, String)
    Public FilePath As String

    Public Sub New()
        fileTXT = New clsFileXMLBuffert
        fileTXTOut = New clsFileXMLBuffert
        Bearing = New Dictionary(Of Integer, String)
    End Sub
    Public Sub ReadBearing()
        Dim ok As Boolean
        Dim row As String
        Dim len As String
        Dim Rest As String
        Dim s As String
        Dim rowDelta As String
        Dim loadtext As String
        Dim Value As String
        Dim loadt As Boolean
        Dim loadtexttmp As String
        Dim i As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim id As enumBrigade
        Dim iBearing As Integer
        Dim envelop_t As Boolean
        Dim envelop As enumEnvelop
        Dim d_M_y As String
        Dim BearingText As String
        Dim bearingIndex As Integer
        Dim delta As String

        ok = fileTXT.GetRow(row)
        i1 = 0
        i2 = 0
        i = 0

        fileTXT.FilePath = FilePath
        fileTXT.ReadFile()
        fileTXT.Reset()

        While Not fileTXT.eof()
            ok = fileTXT.GetRow(row)
            ' The heading text is the first 13 characters and the index is the single character at
            ' position 12, so the index must be one digit. CInt throws if that character is not a
            ' digit.
            If Left(row, 7) = "Bearing" Then
                BearingText = Left(row, 13)
                bearingIndex = CInt(Mid(row, 12, 1))
                If Not Bearing.ContainsKey(bearingIndex) Then
                    Bearing.Add(bearingIndex, BearingText)
                End If
            ElseIf Left(row, 8) = "Boundary" Then
                ' "Boundary" is one letter longer than "Bearing", so both the text length and the
                ' digit position shift by one.
                BearingText = Left(row, 14)
                bearingIndex = CInt(Mid(row, 13, 1))
                If Not Bearing.ContainsKey(bearingIndex) Then
                    Bearing.Add(bearingIndex, BearingText)
                End If
            End If
        End While
    End Sub
    Public Sub ReadFile(ByVal id As Integer)
        Dim ok As Boolean
        Dim row As String
        Dim lenText As String
        Dim Rest As String
        Dim s As String
        Dim rowDelta As String
        Dim loadtext As String
        Dim Value As String
        Dim loadt As Boolean
        Dim loadtexttmp As String
        Dim i As Integer
        Dim i1 As Integer
        Dim i2 As Integer
        Dim iBearing As Integer
        Dim envelop_t As Boolean
        Dim envelop As enumEnvelop
        Dim d_M_y As String
        Dim BearingText As String
        Dim bearingIndex As Integer
        Dim delta As String
        Dim LoadID As clsLoadType.enumStandard
        Dim antal_laster As Integer


        ok = fileTXT.GetRow(row)
        i1 = 0
        i2 = 0
        antal_laster = 0

        fileTXT.FilePath = FilePath
        ' The CSV path replaces the last three characters of FilePath, so res.txt becomes res.csv.
        fileTXTOut.FilePath = Left(FilePath, Len(FilePath) - 3) & "csv"
        fileTXT.ReadFile()
        fileTXT.Reset()
        fileTXTOut.Clear()
        While Not fileTXT.eof()
            ok = fileTXT.GetRow(row)
            ' bearingIndex keeps its value between rows, so every later row belongs to this
            ' heading until the next one. Before the first heading it is 0, so any rows there are
            ' parsed when id is 0.
            If Left(row, 7) = "Bearing" Then
                BearingText = Left(row, 13)
                bearingIndex = CInt(Mid(row, 12, 1))
            ElseIf Left(row, 8) = "Boundary" Then
                BearingText = Left(row, 14)
                bearingIndex = CInt(Mid(row, 13, 1))
            ElseIf bearingIndex <> id Then
                ' skip
            ElseIf Left(LTrim(row), 10) = "Load Case:" Then
                loadtexttmp = Mid(row, 15, Len(row) - 14)
                If InStr(loadtexttmp, "-") <> 0 Then
                    loadtexttmp = Left(loadtexttmp, InStr(loadtexttmp, "-") - 1)
                ElseIf InStr(loadtexttmp, ",") <> 0 Then
                    loadtexttmp = Left(loadtexttmp, InStr(loadtexttmp, ",") - 1)
                End If
                Select Case Trim(loadtexttmp)
                    Case "Dead Weight"
                        LoadID = clsLoadType.enumStandard.eDeadweight
                        envelop = enumEnvelop.envelop_perm
                    Case "Surfacing"
                        LoadID = clsLoadType.enumStandard.Belaggning
                        envelop = enumEnvelop.envelop_perm
                    Case "Overburden"
                        LoadID = clsLoadType.enumStandard.Lastpabank
                        envelop = enumEnvelop.envelop_alter
                    Case "Olycklast 1"
                        LoadID = clsLoadType.enumStandard.Olyckslast_Padrivande
                        envelop = enumEnvelop.envelop_alter
                    Case "Olycklast 2"
                        LoadID = clsLoadType.enumStandard.Olyckslast_Padrivande
                        envelop = enumEnvelop.envelop_alter
                    Case "Earth Pressure"
                        LoadID = clsLoadType.enumStandard.Jordtryck_a
                        envelop = enumEnvelop.envelop_perm
                    Case "Support Yielding"
                        LoadID = clsLoadType.enumStandard.Stodforskjutning
                        envelop = enumEnvelop.envelop_alter
                    Case "Surcharge"
                        LoadID = clsLoadType.enumStandard.Lastpabank
                        envelop = enumEnvelop.envelop_alter
                    Case "Temperature Load (envelope)"
                        LoadID = clsLoadType.enumStandard.Temperaturandring
                        envelop = enumEnvelop.envelop_alter
                    Case "Wind", "Right Wind", "Left Wind"
                        LoadID = clsLoadType.enumStandard.Vindpatrafik
                        envelop = enumEnvelop.envelop_alter
                    Case "Traffic Load Model 1, TS"
                        LoadID = clsLoadType.enumStandard.Trafik_LM1_TS
                        envelop = enumEnvelop.envelop_alter
                    Case "Traffic Load Model 1, UDL"
                        LoadID = clsLoadType.enumStandard.Trafik_LM1_UDL
                        envelop = enumEnvelop.envelop_alter
                    Case "Traffic Load Model 2"
                        LoadID = clsLoadType.enumStandard.Trafik_LM2
                        envelop = enumEnvelop.envelop_alter
                    Case "Traffic Classification Load"
                        LoadID = clsLoadType.enumStandard.Typfordon
                        envelop = enumEnvelop.envelop_alter
                    Case "Braking Force"
                        LoadID = clsLoadType.enumStandard.Broms_TS
                        envelop = enumEnvelop.envelop_alter
                    Case "Braking and Acceleration Force, TS"
                        LoadID = clsLoadType.enumStandard.Broms_TS
                        envelop = enumEnvelop.envelop_alter
                    Case "Braking and Acceleration Force, UDL"
                        LoadID = clsLoadType.enumStandard.Broms_UDL
                        envelop = enumEnvelop.envelop_alter
                    Case "Braking and Acceleration Force, Traffic Classification"
                        LoadID = clsLoadType.enumStandard.Broms_Typfordon
                        envelop = enumEnvelop.envelop_alter
                    Case "Lateral Force"
                        LoadID = clsLoadType.enumStandard.Sidokraft_TS
                        envelop = enumEnvelop.envelop_alter
                    Case "Lateral Force, TS"
                        LoadID = clsLoadType.enumStandard.Sidokraft_TS
                        envelop = enumEnvelop.envelop_alter
                    Case "Lateral Force, UDL"
                        LoadID = clsLoadType.enumStandard.Sidokraft_UDL
                        envelop = enumEnvelop.envelop_alter
                    Case "Lateral Force, Traffic Classification"
                        LoadID = clsLoadType.enumStandard.Sidokraft_Typfordon
                        envelop = enumEnvelop.envelop_alter
                    ' A name that is not listed maps to Felaktig and envelop_alter, so its result
                    ' rows are still written rather than dropped.
                    Case Else
                        LoadID = clsLoadType.enumStandard.Felaktig
                        envelop = enumEnvelop.envelop_alter
                End Select
            ElseIf Left(LTrim(row), 12) = "Displacement" Then
                ok = fileTXT.GetRow(row)
                ok = fileTXT.GetRow(row)
            ElseIf Left(LTrim(row), 6) = "Max  B" Or Left(LTrim(row), 6) = "Min  B" Or Left(LTrim(row), 6) = "Max  R" Or Left(LTrim(row), 6) = "Min  R" Or Left(LTrim(row), 5) = "Value" Then
                i = 0
                Value = ""
                ' Each run of spaces collapses into one ';', and i steps back so the loop's
                ' increment lands on the next non-space character. While envelop_t is False, each
                ' '.' becomes ','. For example, " Max  B 1.5 -2" becomes ";Max;B;1,5;-2".
                While i < Len(row)
                    i = i + 1
                    If Mid(row, i, 1) = " " Then
                        While Mid(row, i, 1) = " "
                            i = i + 1
                        End While
                        i = i - 1
                        Value = Value & ";"
                    ElseIf Not envelop_t And Mid(row, i, 1) = "." Then
                        i1 = i1 + 1
                        Value = Value & ","
                    Else
                        Value = Value & Mid(row, i, 1)

                    End If
                End While
                ' A Value row has one keyword where a Max/Min row has two, so an extra empty field
                ' is added. With the leading ';', both " Max  B ..." and " Value ..." then put the
                ' first reaction at index 5.
                If Left(LTrim(row), 5) = "Value" Then
                    rowDelta = BearingText + ";" + loadtexttmp + ";;" + Value
                Else
                    rowDelta = BearingText + ";" + loadtexttmp + ";" + Value
                End If
                ' Every result row goes to the CSV with the numeric LoadID appended, whether or
                ' not it later becomes a Snittkrafter record.
                fileTXTOut.AdRow(rowDelta + ";" + CStr(LoadID))
                Dim Args As String()

                Args = rowDelta.Split(";"c)
                ' delta_filter holds only the reaction values (index 5 onward, each followed by
                ' ';'). Rows with the same numbers therefore compare equal even when their keyword
                ' differs.
                Dim delta_filter As String = ""
                For i = 5 To Args.Length - 1
                    delta_filter = delta_filter + Args(i) + ";"
                Next
                Debug.Print(delta_filter)
                ' A record is made only when the values differ from the immediately preceding
                ' result row. delta starts as Nothing and String.CompareTo(Nothing) is positive,
                ' so the first result row always counts. Repeats that are not adjacent are kept.
                If delta_filter.CompareTo(delta) <> 0 Then
                    ' Current is set to the running count before the fields are filled. PlusHojd
                    ' is copied from Lager.PlusHojd, not read from the report.
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Current = CShort(antal_laster)
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Last = LoadID
                    cyraDex.Construction.Lasteffekt.Snittkrafter.PlusHojd = CSng(cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.PlusHojd.num)
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Envelop = envelop
                    ' Each value is rounded to one decimal. Mx, Py, Pz and Mz change sign, while
                    ' Px and My_ keep the report's sign. CSng parses with the current culture's
                    ' decimal separator, and these fields carry the commas made by the tokenizing
                    ' loop.
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Px = CSng(Math.Round(CSng(Args(enumBrigade.eRF1_x)), 1))
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Mx = CSng(Math.Round(-CSng(Args(enumBrigade.eRM1_x)), 1))
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Py = CSng(Math.Round(-CSng(Args(enumBrigade.eRF2_y)), 1))
                    cyraDex.Construction.Lasteffekt.Snittkrafter.My_ = CSng(Math.Round(CSng(Args(enumBrigade.eRM2_y)), 1))
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Pz = CSng(Math.Round(-CSng(Args(enumBrigade.eRFZ_z)), 1))
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Mz = CSng(Math.Round(-CSng(Args(enumBrigade.eRMZ_z)), 1))

                    antal_laster += 1
                Else
                    Debug.Print(delta_filter + " equal to " + delta)
                End If
                ' delta is updated after every result row, equal or not, so each comparison is
                ' always against the previous row.
                delta = delta_filter
            End If
        End While
        ' Antal is the number of records created. It stays 0 if no result row appeared under
        ' heading id.
        cyraDex.Construction.Lasteffekt.Snittkrafter.Antal = CShort(antal_laster)
        fileTXTOut.WriteFile()
    End Sub

End Class
