''' <summary>
''' Holds design load rows. clsLast keeps three forces in kN and three moments in kNm, each limited
''' to ±999999.9 and shown with one decimal, and can turn them into eccentricities. clsLasterFile
''' keeps all rows in one shared list and moves it to and from the global InputParam store under the
''' Idx keys plus a count. On load it converts rows still stored under the older rad keys. It can
''' also replace the list from a CSV file whose first row is a header. Its Modifierad property ORs
''' the row flags with its own flag and clears its own flag when read.
''' </summary>
Public Class clsLast
    Public Const iMinTal As Double = -999999.9
    Public Const iMaxTal As Double = 999999.9

    Public NEdx As New clsFlyttal(iMinTal, iMaxTal, FormatTal:="######0.0") '[kN]
    Public NEdy As New clsFlyttal(iMinTal, iMaxTal, FormatTal:="######0.0") '[kN]
    Public NEdz As New clsFlyttal(iMinTal, iMaxTal, FormatTal:="######0.0") '[kN]
    Public MEdx As New clsFlyttal(iMinTal, iMaxTal, FormatTal:="######0.0") '[kNm]
    Public MEdy As New clsFlyttal(iMinTal, iMaxTal, FormatTal:="######0.0") '[kNm]
    Public MEdz As New clsFlyttal(iMinTal, iMaxTal, FormatTal:="######0.0") '[kNm]

    Public Sub New()
        Me.Modifierad()
    End Sub
    Public Function Modifierad() As Boolean
        Return _
        Me.NEdx.Modifierad Or
        Me.NEdy.Modifierad Or
        Me.NEdz.Modifierad Or
        Me.MEdx.Modifierad Or
        Me.MEdy.Modifierad Or
        Me.MEdz.Modifierad
    End Function
    ''' <summary>
    ''' Gives the eccentricity for the axial force along cRiktn: MEdy/NEdx for X, MEdx/NEdy for Y,
    ''' and both MEdy/NEdz and MEdx/NEdz for Z. For example, Z with NEdz 200, MEdy 50 and MEdx 20
    ''' gives 0.25 and 0.1. If the chosen force is 0, or cRiktn is not X, Y or Z, both outputs keep
    ''' the values the caller passed in.
    ''' </summary>
    Public Sub GetExcetricitet(ByVal cRiktn As String, ByRef fKrd1 As Single, ByRef fKrd2 As Single)

        Select Case cRiktn
            Case "X"
                If Me.NEdx.num <> 0 Then
                    fKrd1 = Me.MEdy.num / Me.NEdx.num
                    ' Only Z produces a second coordinate; X and Y set it to 0.
                    fKrd2 = 0
                End If
            Case "Y"
                If Me.NEdy.num <> 0 Then
                    fKrd1 = Me.MEdx.num / Me.NEdy.num
                    fKrd2 = 0
                End If
            Case "Z"
                If Me.NEdz.num <> 0 Then
                    fKrd1 = Me.MEdy.num / Me.NEdz.num
                    fKrd2 = Me.MEdx.num / Me.NEdz.num
                End If
        End Select

    End Sub
End Class

''' <summary>
''' List is Shared, so Laster701 and every instance read the same rows.
''' </summary>
Public Class clsLasterFile
    ' Collection of clsLast
    Public Shared List As New List(Of clsLast)
    Private mModifierad As Boolean = False
    ''' <summary>
    ''' ORs every row's flag into mModifierad, then reports the result and clears the flag. There
    ''' are no row numbers to refresh here.
    ''' </summary>
    Public Property Modifierad() As Boolean
        Get
            For Each lst As clsLast In List
                mModifierad = lst.Modifierad Or mModifierad
            Next

            If mModifierad Then
                mModifierad = False
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            mModifierad = Value
        End Set
    End Property
    ''' <summary>
    ''' Reads Modifierad once, which clears the flag. If it was True, the rows are written to
    ''' InputParam. Returns whether that write happened.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Dim mod_ As Boolean
        mod_ = Me.Modifierad
        If mod_ Then
            Me.SetIndataParam()
        End If
        Modifierad_SetIndataParam = mod_
    End Function
    Public Function Antal() As Integer
        Return List.Count
    End Function
    Public Sub Initialize()
        List.Clear()
    End Sub
    ''' <summary>
    ''' Rows carry no number, so Add only appends and raises the flag.
    ''' </summary>
    Public Function Add(ByVal row As clsLast) As clsLast
        List.Add(row)
        mModifierad = True
        Add = row
    End Function
    Public Sub Delete(ByVal row As clsLast)
        List.Remove(row)
        mModifierad = True
    End Sub

    ''' <summary>
    ''' First removes every stored item of the six Idx keys, so rows left from a longer earlier list
    ''' do not outlive the new count. Then it writes each row at index irad, column 0, and finally
    ''' the count under eSnittkraft_antal.
    ''' </summary>
    Public Sub SetIndataParam()

        Dim irad As Integer = 0
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_Idx_Spxd)
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_Idx_Spyd)
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_Idx_Spzd)
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_Idx_Smxd)
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_Idx_Smyd)
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_Idx_Smzd)

        For Each last As clsLast In List
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spxd, last.NEdx.num, irad, 0)
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spyd, last.NEdy.num, irad, 0)
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spzd, last.NEdz.num, irad, 0)
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smxd, last.MEdx.num, irad, 0)
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smyd, last.MEdy.num, irad, 0)
            basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smzd, last.MEdz.num, irad, 0)

            irad = irad + 1
        Next

        ' Antal
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eSnittkraft_antal, Me.List.Count, 0, 0)

    End Sub
    ''' <summary>
    ''' Rebuilds the list using the count stored under eSnittkraft_antal.
    ''' </summary>
    Public Sub GetIndataParam()
        Me.List.Clear()

        ' Antal
        Dim iantal As Integer = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eSnittkraft_antal, 0, 0)
        Dim bMod As Boolean
        ' Whether Spxd has a value at row 0 under the Idx key is the only test that decides which
        ' key set is read.
        If basCyraDex.cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_Kraft_Idx_Spxd, 0, 0) Then
            For i As Integer = 0 To iantal - 1
                Dim snittlast As New clsLast()
                snittlast.NEdx.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spxd, i, 0)
                snittlast.NEdy.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spyd, i, 0)
                snittlast.NEdz.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spzd, i, 0)
                snittlast.MEdx.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smxd, i, 0)
                snittlast.MEdy.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smyd, i, 0)
                snittlast.MEdz.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smzd, i, 0)
                Me.List.Add(snittlast)
            Next
        Else
            'namn ändrat
            For i As Integer = 0 To iantal - 1
                ' Rows come from the older rad keys. After the loop those keys are removed, and
                ' SetIndataParam rewrites the rows under the Idx keys, so the next load takes the
                ' first branch.
                Dim snittlast As New clsLast()
                snittlast.NEdx.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spxd, i, 0)
                snittlast.NEdy.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spyd, i, 0)
                snittlast.NEdz.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spzd, i, 0)
                snittlast.MEdx.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Smxd, i, 0)
                snittlast.MEdy.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Smyd, i, 0)
                snittlast.MEdz.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Smzd, i, 0)
                Me.List.Add(snittlast)
            Next
            'och ta bort de gamla parametrarna 
            basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_rad_Spxd)
            basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_rad_Spyd)
            basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_rad_Spzd)
            basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_rad_Smxd)
            basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_rad_Smyd)
            basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eLast_Kraft_rad_Smzd)
            'och sätt ut de nya under nytt namn
            Me.SetIndataParam()

        End If

        ' Rows were added straight to List here. Reading Modifierad ORs in the row flags and then
        ' leaves mModifierad False, so any pending collection change is dropped by a load.
        bMod = Modifierad
    End Sub
    ''' <summary>
    ''' Column positions 0 to 5 for readCsv, in the same order as the clsLast fields.
    ''' </summary>
    Private Enum enumGetValuesFromCsvFile
        eSpxd
        eSpyd
        eSpzd
        eSmxd
        eSmyd
        eSmzd
    End Enum

    ''' <summary>
    ''' Replaces the list with rows from a CSV file read through clsFileXMLBuffert. Each row has
    ''' trailing spaces trimmed. The first row goes to readCsv.Init. Each later row is parsed by
    ''' ValuesFormCsvString, and its six values are assigned as text, so clsFlyttal does the number
    ''' conversion. A file with only a header leaves the list empty.
    ''' </summary>
    Public Sub GetValuesFromCsvFile(ByVal szFilePath As String)

        Dim FileXMLBuffert As clsFileXMLBuffert = New clsFileXMLBuffert
        Dim readCsv As synolor.clsReadCsvValues = New synolor.clsReadCsvValues
        Dim Row As String = ""
        With readCsv
            ' Six columns named Spxd to Smzd, the same names that end the InputParam keys.
            .Cols = 6
            .Col = enumGetValuesFromCsvFile.eSpxd : .ColName = "Spxd"
            .Col = enumGetValuesFromCsvFile.eSpyd : .ColName = "Spyd"
            .Col = enumGetValuesFromCsvFile.eSpzd : .ColName = "Spzd"
            .Col = enumGetValuesFromCsvFile.eSmxd : .ColName = "Smxd"
            .Col = enumGetValuesFromCsvFile.eSmyd : .ColName = "Smyd"
            .Col = enumGetValuesFromCsvFile.eSmzd : .ColName = "Smzd"
        End With
        With FileXMLBuffert
            .FilePath = szFilePath
            .ReadFile()
            .Reset()
        End With

        ' The list is cleared only after the file has been read in.
        List.Clear()
        ' -1 marks that the header has not been seen yet; from then on i counts data rows.
        Dim i As Integer = -1
        While FileXMLBuffert.GetRow(Row)
            Row = RTrim(Row)
            If i = -1 Then
                readCsv.Init(Row)
                i = 0
            Else
                readCsv.ValuesFormCsvString(Row)
                Dim NewRow As New clsLast()
                With NewRow
                    .NEdx.txt = readCsv.GetColValue(enumGetValuesFromCsvFile.eSpxd)
                    .NEdy.txt = readCsv.GetColValue(enumGetValuesFromCsvFile.eSpyd)
                    .NEdz.txt = readCsv.GetColValue(enumGetValuesFromCsvFile.eSpzd)
                    .MEdx.txt = readCsv.GetColValue(enumGetValuesFromCsvFile.eSmxd)
                    .MEdy.txt = readCsv.GetColValue(enumGetValuesFromCsvFile.eSmyd)
                    .MEdz.txt = readCsv.GetColValue(enumGetValuesFromCsvFile.eSmzd)
                End With
                ' Rows go straight into List rather than through Add, so mModifierad is not raised
                ' by an import.
                List.Add(NewRow)
                i = i + 1
            End If
        End While

    End Sub

End Class
