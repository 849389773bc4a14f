''' <summary>
''' Holds one clsPelarDim per grid crossing, keyed Radx * 100 + Rady, plus three templates chosen by
''' whether a crossing is inner, on an edge or at a corner. SetIndataParam writes every entry as an
''' indexed row of cyraDex.InputParam and then the row count. GetIndataParam clears the dictionary
''' and rebuilds it from those rows, so the two must use the same row parameters. The constructor
''' creates the templates, and GetIndataParam recreates them when the loaded rows lack the inner
''' one. GetDefaultPelare, given a grid position, classifies the crossing with the same
''' first-or-last-line test as GetPelarPlassering and builds a fresh column from the matching
''' template.
''' </summary>
Public Class clsPelarDimLista
    ''' <summary>
    ''' Negative keys keep the three templates apart from grid keys Radx * 100 + Rady.
    ''' </summary>
    Const KeyInnerPelare As Integer = -1
    Const KeyKantPelare As Integer = -2
    Const KeyHornPelare As Integer = -3
    ''' <summary>
    ''' Grid columns and templates share this dictionary, so enumerating it, as SetIndataParam and
    ''' Modifierad do, covers both.
    ''' </summary>
    Public Items As New Dictionary(Of Integer, clsPelarDim)
    Public Sub New()
        StdPelare()
    End Sub
    ''' <summary>
    ''' Items.Add throws on a key already present, so this only succeeds while none of the three
    ''' template keys exist.
    ''' </summary>
    Public Sub StdPelare()
        ' Only the place letter is set here; every other value comes from the clsPelarDim
        ' constructor.
        Dim Std As New clsPelarDim
        Std.Plass.Value = "I"
        Dim std1 As New clsPelarDim
        std1.Plass.Value = "K"
        Dim std2 As New clsPelarDim
        std2.Plass.Value = "H"
        Items.Add(KeyInnerPelare, Std)
        Items.Add(KeyKantPelare, std1)
        Items.Add(KeyHornPelare, std2)
    End Sub
    ''' <summary>
    ''' Chooses which of the three templates LoadDefault returns; any other value makes it return
    ''' Nothing.
    ''' </summary>
    Public Property mDefault() As enumPelarPlacering

    ''' <summary>
    ''' Templates are written as rows too. The row count is written last, after all rows.
    ''' </summary>
    Public Sub SetIndataParam()
        Dim i As Integer = 0
        ' Each entry, templates included, becomes row i with second index 0, so the count written
        ' afterwards equals Items.Count and GetIndataParam reads rows 0 to count - 1 back.
        For Each pair As KeyValuePair(Of Integer, clsPelarDim) In Items
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_rad_LinjeX, pair.Value.Radx.num, i, 0)
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_rad_LinjeY, pair.Value.Rady.num, i, 0)
            cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_TypSkjuvArm, pair.Value.Skjuv.text, i, 0)
            cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Typ, pair.Value.Typ.Value, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BX, pair.Value.Bx.num, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BY, pair.Value.By.num, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_Plattjocklek, pair.Value.Plattjocklek.num, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_CmattRed, pair.Value.Du.num, i, 0)
            cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Plassering, pair.Value.Plass.Value, i, 0)
            cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Pelare_kant, pair.Value.Kant.Value, i, 0)
            cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Calc, pair.Value.Calc.ValueJN, i, 0)
            i += 1
        Next
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_Antal_Pelare, i, 0, 0)
    End Sub
    Public Sub GetIndataParam()
        Dim i As Integer
        Dim pelare As clsPelarDim
        ' Clearing first drops the templates too; they come back either as rows read below or
        ' through StdPelare at the end.
        Items.Clear()

        ' With a stored count of 0 the range 0 To -1 is empty, so no row is read and only
        ' StdPelare fills the dictionary.
        For i = 0 To cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_Antal_Pelare, 0, 0) - 1
            pelare = New clsPelarDim

            pelare.Radx.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_rad_LinjeX, i, 0)
            pelare.Rady.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_rad_LinjeY, i, 0)
            pelare.Skjuv.text = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_TypSkjuvArm, i, 0)
            pelare.Typ.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Typ, i, 0)
            pelare.Bx.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BX, i, 0)
            pelare.By.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BY, i, 0)
            pelare.Plattjocklek.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_Plattjocklek, i, 0)
            pelare.Du.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_CmattRed, i, 0)
            pelare.Plass.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Plassering, i, 0)
            pelare.Kant.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Pelare_kant, i, 0)
            pelare.Calc.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Calc, i, 0)
            ' Add sorts the row by its lines: a row with Radx and Rady both 0 goes under a
            ' template key, any other under its grid key, and a duplicate key throws.
            Add(i, pelare)
        Next
        ' Rows written by SetIndataParam include the templates, so this runs only when the stored
        ' data holds no inner template row, for example when nothing was stored.
        If Not Items.ContainsKey(KeyInnerPelare) Then
            Call StdPelare()
        End If
    End Sub
    Public Function Modifierad() As Boolean
        Dim i As Boolean = False
        For Each pair As KeyValuePair(Of Integer, clsPelarDim) In Items
            ' VB's Or does not short-circuit, so Modifierad is called on every entry even after
            ' one has reported a change; the result is True if any template or column is modified.
            i = pair.Value.Modifierad() Or i
        Next
        Return i
    End Function
    Public Function Modifierad_SetIndataParam() As Boolean
        ' Rows are rewritten only when something changed, and the return value tells the caller
        ' whether that happened.
        Dim i As Boolean = Modifierad()
        If i Then
            Call SetIndataParam()
        End If
        Return i
    End Function
    Public Function Exists(ByVal Radx As Int16, ByVal Rady As Int16) As Boolean
        ' This is the same key that Add builds: Radx 3 and Rady 7 give 307.
        Return (Items.ContainsKey(Radx * 100 + Rady))
    End Function

    ''' <summary>
    ''' Throws KeyNotFoundException for a crossing without a column; check Exists first.
    ''' </summary>
    Public Function Fetch(ByVal Radx As Int16, ByVal Rady As Int16) As clsPelarDim
        Return (Items(Radx * 100 + Rady))
    End Function
    ''' <summary>
    ''' Returns the stored template itself, so changes to it change the template. Unknown values
    ''' give Nothing.
    ''' </summary>
    Public Function GetDefaultPelare(ByVal e As enumStdPelare) As clsPelarDim
        Select Case e
            Case enumStdPelare.eStdInnerpelare
                Return (Items(KeyInnerPelare))
            Case enumStdPelare.eStdKantPelare
                Return (Items(KeyKantPelare))
            Case enumStdPelare.eStdHornPelare
                Return (Items(KeyHornPelare))
            Case Else
                Return Nothing

        End Select

    End Function
    ''' <summary>
    ''' Any value other than edge or corner gives "I".
    ''' </summary>
    Public Shared Function DescDefaultPelare(ByVal e As enumStdPelare) As String
        ' The letters match the Plass values that StdPelare gives the three templates.
        Select Case e
            Case enumStdPelare.eStdKantPelare
                Return ("K")
            Case enumStdPelare.eStdHornPelare
                Return ("H")
        End Select
        Return ("I")
    End Function
    Public Function GetDefaultPelare(ByVal Radx As Int16, ByVal Rady As Int16, ByVal xcount As Integer, ByVal ycount As Integer) As clsPelarDim
        ' A crossing on the first or last line in a direction counts as outer in that direction;
        ' in a 4 by 3 grid, Rady 1 or 3 sets yyy and Radx 1 or 4 sets xxx.
        Dim yyy As Boolean = (Rady = 1 Or Rady = ycount)
        Dim xxx As Boolean = (Radx = 1 Or Radx = xcount)
        Dim Std As New clsPelarDim
        ' GetPelarPlassering returns only the three cases below, so Mall is always replaced by a
        ' template and never stays the blank Std.
        Dim Mall As clsPelarDim = Std

        ' Std is a new column that takes the stored template's values, so the template itself
        ' is left unchanged.
        Select Case GetPelarPlassering(Radx, Rady, xcount, ycount)
            Case enumPelarPlacering.eInnerpelare
                Mall = Items(KeyInnerPelare)

            Case enumPelarPlacering.eKantPelare
                Mall = Items(KeyKantPelare)

            Case enumPelarPlacering.eHornPelare
                Mall = Items(KeyHornPelare)

        End Select
        ' Only shear type, column type, Bx, By and Du come from the template; placement, edge,
        ' lines, calculation flag and thickness are set below from the position.
        Std.Skjuv.Index = Mall.Skjuv.Index
        Std.Typ.Value = Mall.Typ.Value
        Std.Bx.num = Mall.Bx.num
        Std.By.num = Mall.By.num
        Std.Du.num = Mall.Du.num

        ' In a 4 by 3 grid, (1, 3) is a corner and gets H; (1, 2) lies on the first x line only,
        ' so it gets K with edge Y; (2, 1) gets K with edge X; (2, 2) gets I.
        If yyy And xxx Then
            Std.Plass.Value = "H"
        ElseIf yyy Or xxx Then
            Std.Plass.Value = "K"
            If yyy Then
                Std.Kant.Value = "X"
            ElseIf xxx Then
                Std.Kant.Value = "Y"
            End If
        Else
            Std.Plass.Value = "I"
        End If
        ' The thickness of 0.2 overrides the 0.25 set by the clsPelarDim constructor.
        Std.bCalc = False
        Std.Radx.num = Radx
        Std.Rady.num = Rady
        Std.Plattjocklek.num = 0.2
        Return Std
    End Function
    ''' <summary>
    ''' Like GetDefaultPelare with an enumStdPelare, this returns the stored template itself, so
    ''' edits to the result change the template.
    ''' </summary>
    Public Function LoadDefault() As clsPelarDim
        Select Case mDefault
            Case enumPelarPlacering.eInnerpelare
                Return Items(KeyInnerPelare)
            Case enumPelarPlacering.eKantPelare
                Return Items(KeyKantPelare)
            Case enumPelarPlacering.eHornPelare
                Return Items(KeyHornPelare)
            Case Else
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' Uses the same test as GetDefaultPelare, so the template picked there matches the place
    ''' letter set there; with xcount 1 every crossing has Radx = xcount and is at least an edge.
    ''' </summary>
    Public Function GetPelarPlassering(ByVal Radx As Int16, ByVal Rady As Int16, ByVal xcount As Integer, ByVal ycount As Integer) As enumPelarPlacering
        Dim yyy As Boolean = (Rady = 1 Or Rady = ycount)
        Dim xxx As Boolean = (Radx = 1 Or Radx = xcount)
        If yyy And xxx Then
            Return enumPelarPlacering.eHornPelare
        ElseIf yyy Or xxx Then
            Return enumPelarPlacering.eKantPelare
        Else
            Return enumPelarPlacering.eInnerpelare
        End If
    End Function
    ''' <summary>
    ''' Throws if a column already exists at that crossing.
    ''' </summary>
    Public Sub Add(ByVal row As clsPelarDim)
        ' The key comes from the row's own lines, as in Exists and Fetch: Radx 2 and Rady 5 give
        ' 205.
        Items.Add(row.Radx.num * 100 + row.Rady.num, row)
    End Sub
    Public Sub Add(ByVal rad As Integer, ByVal row As clsPelarDim)
        ' Rows with no lines set, the templates, are kept under their template's key (-1, -2 or -3
        ' by their place) instead of a grid key.
        If row.Radx.num = 0 And row.Rady.num = 0 Then
            Items.Add(KeyInnerPelare - row.ePlass, row)
        Else
            Items.Add(row.Radx.num * 100 + row.Rady.num, row)
        End If
    End Sub
    ''' <summary>
    ''' Reverses the grid key built by Add; a template key such as -2 gives -0.02, which rounds to
    ''' 0, so radx is 0 and rady is -2.
    ''' </summary>
    Public Shared Sub GetRadxRady(ByVal id As Integer, ByRef radx As Integer, ByRef rady As Integer)
        ' / is floating division, and the assignment to Integer rounds to nearest: 307 gives 3 and
        ' 7.
        radx = id / 100
        rady = id - (radx * 100)
    End Sub
End Class
