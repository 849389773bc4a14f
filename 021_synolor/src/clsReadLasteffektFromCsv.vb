' Loads section-force records back from a UTF-8 CSV whose first row is a header for nine named
' columns. Each later row is split by clsReadCsvValues, and its fields go into
' cyraDex.Construction.Lasteffekt.Snittkrafter at indexes 0, 1, 2 and onward. Antal then receives
' the number of data rows.
Option Strict Off
Option Explicit On

Public Class clsReadLasteffektFromCsv

    Public Property FilePath As String

    ''' <summary>
    ''' Column positions in each data row, in the same order as the names given to csvFile in Read.
    ''' </summary>
    Private Enum enumReadLasteffekt
        eLast = 0
        ePlusHojd = 1
        eEnvelop = 2
        ePx = 3
        eMx = 4
        ePy = 5
        eMy = 6
        ePz = 7
        eMz = 8
    End Enum

    Public Sub Read()
        Dim fil As New clsFileXMLBuffert
        Dim csvFile As New clsReadCsvValues
        Dim row As String
        Dim id As Integer

        ' The column count and names are set before Init sees the header row.
        With csvFile
            .Cols = 9
            .Col = 0 : .ColName = "Last"
            .Col = 1 : .ColName = "PlusHojd"
            .Col = 2 : .ColName = "Envelop"
            .Col = 3 : .ColName = "Px"
            .Col = 4 : .ColName = "Mx"
            .Col = 5 : .ColName = "Py"
            .Col = 6 : .ColName = "My"
            .Col = 7 : .ColName = "Pz"
            .Col = 8 : .ColName = "Mz"
        End With
        fil.eEncoding = enumEncoding.eUTF8
        fil.FilePath = FilePath
        fil.ReadFile()
        fil.Reset()
        ' An id of -1 means the header has not been read yet. After that, id is the index of the
        ' next record.
        id = -1
        While fil.GetRow(row)
            ' Trailing whitespace is removed so it does not stick to the last value.
            row = RTrim(row)
            If id = -1 Then
                csvFile.Init(row)
                id = 0
            Else
                With csvFile
                    .ValuesFormCsvString(row)
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Current = CShort(id)
                    ' Last and Envelop are stored as text. The other seven fields go through CSng,
                    ' which uses the current culture and throws on a non-numeric field.
                    cyraDex.Construction.Lasteffekt.Snittkrafter.LastText = .GetColValue(enumReadLasteffekt.eLast)
                    cyraDex.Construction.Lasteffekt.Snittkrafter.PlusHojd = CSng(.GetColValue(enumReadLasteffekt.ePlusHojd))
                    cyraDex.Construction.Lasteffekt.Snittkrafter.EnvelopText = .GetColValue(enumReadLasteffekt.eEnvelop)
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Px = CSng(.GetColValue(enumReadLasteffekt.ePx))
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Mx = CSng(.GetColValue(enumReadLasteffekt.eMx))
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Py = CSng(.GetColValue(enumReadLasteffekt.ePy))
                    cyraDex.Construction.Lasteffekt.Snittkrafter.My_ = CSng(.GetColValue(enumReadLasteffekt.eMy))
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Pz = CSng(.GetColValue(enumReadLasteffekt.ePz))
                    cyraDex.Construction.Lasteffekt.Snittkrafter.Mz = CSng(.GetColValue(enumReadLasteffekt.eMz))
                End With
                id += 1
            End If
        End While
        ' A header plus n data rows gives Antal n. A file with no rows at all leaves id at -1, so
        ' Antal becomes -1.
        cyraDex.Construction.Lasteffekt.Snittkrafter.Antal = CShort(id)
    End Sub

End Class
