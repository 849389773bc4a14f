' Keeps the project's pile rows in a List shared by every instance and moves them between that
' list, the input-parameter store cyraDex.InputParam and CSV files. SetIndataParam writes the list
' out as parallel indexed arrays plus a count, and GetIndataParam rebuilds the list from the
' store. GetValuesFromCsvFile replaces the list from a file through Add. A change flag set by Add
' and Delete is combined with each row's own flag, then read and cleared by the Modifierad getter,
' which also renumbers row Ids by position.
Option Strict Off
Option Explicit On

Public Class clsPalFile
    Private mModifierad As Boolean = False
    ''' <summary>
    ''' Because the list is Shared, every clsPalFile instance, Palar701 and clsPalPlanSkiss all see
    ''' the same rows.
    ''' </summary>
    Public Shared List As New List(Of clsPale)

    Public Property Modifierad() As Boolean
        Get
            Dim e As Integer = 0
            For Each row As clsPale In List
                row.Id = e
                ' Using Or rather than OrElse calls each row's Modifierad even after a change has
                ' already been found.
                mModifierad = row.Modifierad() Or mModifierad
                e += 1
            Next
            If (mModifierad) Then
                mModifierad = False
                Return (True)
            Else
                Return (False)
            End If
        End Get
        Set(ByVal value As Boolean)
            mModifierad = value
        End Set
    End Property
    ''' <summary>
    ''' Pushes the list to the parameter store only when the getter reports a change, and returns
    ''' that result.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad
        If Modifierad_SetIndataParam = True Then SetIndataParam()
    End Function


    Public Function Antal() As Integer
        Antal = List.Count()
    End Function
    Public Sub Initialize()
        List.Clear()
    End Sub
    Public Function Add(ByVal row As clsPale) As clsPale
        ' The Id equals the row's index at the moment it is added; Delete does not renumber, so
        ' Ids can have gaps until the Modifierad getter is read.
        row.Id = (List.Count)
        List.Add(row)
        mModifierad = True
        Add = row
    End Function
    Public Sub Delete(ByVal row As clsPale)
        List.Remove(row)
        mModifierad = True
    End Sub
    Public Sub SetIndataParam()
        Dim iee As Integer


        ' Old items are deleted first so that a shorter list leaves no stale entries at indexes
        ' beyond the new count.
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_Idx_typ)
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_Idx_typtension)
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_Idx_alpha)
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_Idx_xkrd)
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_Idx_ykrd)
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_Idx_zkrd)
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_Idx_lutning)
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_Idx_lengd)
        iee = 0
        For Each row As clsPale In List
            ' Each field goes to its own key at the row's index iee, so the same index across the
            ' eight keys forms one row.
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Idx_typ, row.Key.num, iee, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Idx_typtension, row.KeyTension.num, iee, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Idx_alpha, row.Alpha.num, iee, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Idx_xkrd, row.xcrd.num, iee, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Idx_ykrd, row.ycrd.num, iee, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Idx_zkrd, row.zcrd.num, iee, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Idx_lutning, row.Lutning.num, iee, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Idx_lengd, row.Length.num, iee, 0)
            iee += 1
        Next
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePale_antal, List.Count, 0, 0)
    End Sub
    Public Sub GetIndataParam()
        Dim iee As Integer
        Dim row As clsPale

        Dim fSetDefaultLabelTextAndValue As Boolean

        List.Clear()


        ' A defined ePale_Idx_typ entry selects the current key set; otherwise rows come from the
        ' ePale_rad keys, which carry no KeyTension, so that value stays as a new clsPale leaves
        ' it.
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.ePale_Idx_typ, 0, 0) Then
            ' In both branches the row count comes from ePale_antal, and a count of zero gives an
            ' empty list.
            For iee = 0 To cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePale_antal, 0, 0) - 1
                row = New clsPale
                With row
                    .Key.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Idx_typ, iee, 0)
                    .KeyTension.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Idx_typtension, iee, 0)
                    .Alpha.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Idx_alpha, iee, 0)
                    .xcrd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Idx_xkrd, iee, 0)
                    .ycrd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Idx_ykrd, iee, 0)
                    .zcrd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Idx_zkrd, iee, 0)
                    .Lutning.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Idx_lutning, iee, 0)
                    .Length.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Idx_lengd, iee, 0)
                End With
                List.Add(row)
            Next iee
        Else

            For iee = 0 To cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePale_antal, 0, 0) - 1
                row = New clsPale
                With row
                    .Key.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_rad_typ, iee, 0)
                    .Alpha.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_rad_alpha, iee, 0)
                    .xcrd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_rad_xkrd, iee, 0)
                    .ycrd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_rad_ykrd, iee, 0)
                    .zcrd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_rad_zkrd, iee, 0)
                    .Lutning.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_rad_lutning, iee, 0)
                    .Length.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_rad_lengd, iee, 0)
                End With
                List.Add(row)
            Next iee
            ' After reading, the ePale_rad keys are removed and the rows are written back under
            ' the ePale_Idx keys, so the next call takes the first branch.
            cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_rad_typ)
            cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_rad_alpha)
            cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_rad_xkrd)
            cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_rad_ykrd)
            cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_rad_zkrd)
            cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_rad_lutning)
            cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePale_rad_lengd)
            SetIndataParam()
        End If

        ' Reading Modifierad here renumbers the row Ids and clears the pending change flag.
        fSetDefaultLabelTextAndValue = Modifierad
    End Sub
    Private Enum enumPalarGetValuesFromCsvFile
        eAlpha
        exkrd
        eykrd
        ezkrd
        eLutning
        elengd
    End Enum
    Public Sub GetValuesFromCsvFile(ByVal szFilePath As String)
        Dim clsFileXMLBuffert As New clsFileXMLBuffert
        Dim clsReadCsvValues As New clsReadCsvValues
        Dim s As String = ""

        'Labels att försöka söka efter
        clsReadCsvValues.Cols = 5
        ' Col and ColName are set in pairs, giving a header label for each enum slot.
        clsReadCsvValues.Col = enumPalarGetValuesFromCsvFile.eAlpha
        clsReadCsvValues.ColName = "Alpha"
        clsReadCsvValues.Col = enumPalarGetValuesFromCsvFile.exkrd
        clsReadCsvValues.ColName = "xkrd"
        clsReadCsvValues.Col = enumPalarGetValuesFromCsvFile.eykrd
        clsReadCsvValues.ColName = "ykrd"
        clsReadCsvValues.Col = enumPalarGetValuesFromCsvFile.ezkrd
        clsReadCsvValues.ColName = "zkrd"
        clsReadCsvValues.Col = enumPalarGetValuesFromCsvFile.eLutning
        clsReadCsvValues.ColName = "Lutning"
        clsReadCsvValues.Col = enumPalarGetValuesFromCsvFile.elengd
        clsReadCsvValues.ColName = "Längd"


        With clsFileXMLBuffert
            .FilePath = szFilePath
            .ReadFile()
            .Reset()
            List.Clear()
            Dim i As Integer = -1
            ' The first row goes to Init as the header line, and each later row is parsed into one
            ' new pile.
            Do While (.GetRow(s))
                s = RTrim(s)
                If i = -1 Then
                    clsReadCsvValues.Init(s)
                    'För att läsa överskrifter
                    i = 0
                Else
                    clsReadCsvValues.ValuesFormCsvString(s)
                    Dim clsPale As New clsPale
                    With clsPale
                        ' Values are assigned as text, and Key and KeyTension are not read from
                        ' the file.
                        .Alpha.txt = clsReadCsvValues.GetColValue(enumPalarGetValuesFromCsvFile.eAlpha)
                        .xcrd.txt = clsReadCsvValues.GetColValue(enumPalarGetValuesFromCsvFile.exkrd)
                        .ycrd.txt = clsReadCsvValues.GetColValue(enumPalarGetValuesFromCsvFile.eykrd)
                        .zcrd.txt = clsReadCsvValues.GetColValue(enumPalarGetValuesFromCsvFile.ezkrd)
                        .Lutning.txt = clsReadCsvValues.GetColValue(enumPalarGetValuesFromCsvFile.eLutning)
                        .Length.txt = clsReadCsvValues.GetColValue(enumPalarGetValuesFromCsvFile.elengd)
                    End With
                    ' Add gives the row its Id and marks the list as changed.
                    Me.Add(clsPale)
                    i += 1
                End If
            Loop
        End With
    End Sub
End Class
