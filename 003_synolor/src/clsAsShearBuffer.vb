''' <summary>
''' Holds the shear reinforcement rows of a section: the public fields describe one row being
''' edited, and a dictionary keyed by integer id stores all saved rows. Save and Load move the
''' edited row into and out of the dictionary through DataAccess, which stores xBeg and xEnd
''' relative to Ref.xRef and adds the offset back on load. SetIndataParam and GetIndataParam copy
''' the whole dictionary to and from cyraDex.InputParam as numbered rows. GetValuesFromCsvFile fills
''' the fields from each CSV line and saves it, and the two GetAsShear functions look up rows whose
''' x range covers a given position. Modifierad reports each save once, and only while omEdited is
''' on.
''' </summary>
Public Class clsAsShearBuffer
    ''' <summary>
    ''' Theta is always stored here in the form the Teta property returns when cotangent mode is
    ''' off; Teta, TetaMinTal and TetaMaxTal convert or replace it while omGeCotTeta is on.
    ''' </summary>
    Private TetaGrader As New clsFlyttal(21, 45, "#0.0", 34)
    ''' <summary>
    ''' One saved row; xbeg and xend are held relative to xRef, because DataAccess subtracts xRef on
    ''' SAVE and adds it back on LOAD.
    ''' </summary>
    Protected Structure AsShearBufferValue
        Dim Littra As String
        Dim eRef As Integer
        Dim xRef As Single
        Dim xbeg As Single
        Dim xend As Single
        Dim area As Single
        Dim diam As Single
        Dim alpha As Single
        Dim teta As Single
        Dim AntalSkar As Single
    End Structure
    ''' <summary>
    ''' Dictionary key wrapping the row id; as a structure it compares by value, so two keys with
    ''' the same Id find the same row.
    ''' </summary>
    Protected Structure AsShearKey
        Dim Id As Integer
    End Structure
    ''' <summary>
    ''' Column indexes for the CSV import; each member's ordinal is the column index passed to
    ''' ReadCsvValues, and eeRef is given no column name there.
    ''' </summary>
    Private Enum enumAsSkjuvningReadCsv
        eeRef
        exBeg
        exend
        eArea
        ediam
        eBeta
        eTeta
        eAntalSkar
    End Enum
    Protected Structure ShearBufferValue
        Dim d As Single
        Dim Vrdc As Single
        Dim alpha As Single
        Dim Asw As Single
    End Structure
    Public Littera As String
    Public Ref As New clsRef
    Public xBeg As New clsFlyttal(-9.99, 999.99, "##0.00")
    Public xEnd As New clsFlyttal(-9.99, 999.99, "##0.00")
    Public Area As New clsFlyttal
    Public Diameter As New clsFlyttal(0.001, 0.099, "###.0", 0.016)
    Public Alpha As New clsFlyttal(10, 90, "###.0", 90)
    Public omGeDelning As New clsCheckJN
    Public omGeCotTeta As New clsCheckJN
    Public AntalSkar As New clsFlyttal(1, 20, "0.0", 2)
    Public omEdited As New clsCheckJN
    Private mModifierad As Boolean = False
    ''' <summary>
    ''' Saved rows by id; filled by Save, GetIndataParam and the CSV import, and emptied by clear
    ''' and GetIndataParam.
    ''' </summary>
    Dim AsShearBuffer As New Dictionary(Of AsShearKey, AsShearBufferValue)
    ''' <summary>
    ''' Area is created with the parameterless constructor, so its limits, format and base are set
    ''' here; omEdited starts off, so SetIndataParam writes nothing until a row is saved or
    ''' GetIndataParam finds rows.
    ''' </summary>
    Public Sub New()
        Me.Area.MaxTal = 0.999999
        Me.Area.MinTal = 0
        Me.Area.FormatTal = "###0"
        Me.Area.base = 6
        Me.omEdited.Value = False
    End Sub
    Public Function count()
        count = AsShearBuffer.Count
    End Function
    Public Sub clear()
        AsShearBuffer.Clear()
    End Sub
    ''' <summary>
    ''' Returns True at most once per save: both omEdited and the pending flag must be set, and the
    ''' pending flag is cleared on the first True.
    ''' </summary>
    Public Function Modifierad() As Boolean
        If omEdited.Value And mModifierad Then
            mModifierad = False
            Modifierad = True
        Else
            Modifierad = False
        End If
    End Function
    ''' <summary>
    ''' Spacing derived from Area: one set of bars has area Diameter squared times basMath.pi/4
    ''' times AntalSkar, Area divided by that gives the number of sets, and 1000 divided by the
    ''' number of sets gives the spacing. Example, taking basMath.pi as pi: Diameter 0.016 and
    ''' AntalSkar 2 give 0.00040212, and Area 0.0020106 gives 5 sets and Delning 200. The setter
    ''' inverts this, so 200 gives Area 1000/200 times 0.00040212 = 0.0020106.
    ''' </summary>
    Public Property Delning() As Short
        Get
            ' An Area below 1e-6 counts as no reinforcement and gives 0 instead of dividing by a
            ' near-zero area.
            If Area.num < 0.000001 Then
                Delning = 0
            Else
                Delning = 1000 / (Area.num / (Math.Pow(Diameter.num, 2) * basMath.pi / 4 * AntalSkar.num))
            End If
        End Get
        Set(ByVal Value As Short)
            ' A spacing of 0 mirrors the getter's zero case and clears the area instead of
            ' dividing by zero.
            If Value = 0 Then
                Area.num = 0
            Else
                Area.num = 1000 / Value * (Math.Pow(Diameter.num, 2) * basMath.pi / 4 * AntalSkar.num)
            End If
        End Set
    End Property
    ''' <summary>
    ''' In cotangent mode the getter returns basMath.cot of the stored value rounded to two
    ''' decimals, and the setter stores 180 minus basMath.acot of the given value; otherwise the
    ''' value passes through unchanged.
    ''' </summary>
    Public Property Teta() As Single
        Get
            If omGeCotTeta.Value Then
                Teta = Math.Round(basMath.cot(TetaGrader.num), 2)
            Else
                Teta = TetaGrader.num
            End If
        End Get
        Set(ByVal Value As Single)
            If omGeCotTeta.Value Then
                TetaGrader.num = Math.Round(180 - basMath.acot(Value), 2)
            Else
                TetaGrader.num = Value
            End If
        End Set
    End Property
    ''' <summary>
    ''' In cotangent mode the limits are fixed at 1.5 and 2.5 instead of the stored value's own
    ''' limits, matching the converted value that Teta then returns.
    ''' </summary>
    Public ReadOnly Property TetaMinTal() As Single
        Get
            If omGeCotTeta.Value Then
                TetaMinTal = 1.5
            Else
                TetaMinTal = TetaGrader.MinTal
            End If
        End Get
    End Property
    Public ReadOnly Property TetaMaxTal() As Single
        Get
            If omGeCotTeta.Value Then
                TetaMaxTal = 2.5
            Else
                TetaMaxTal = TetaGrader.MaxTal
            End If
        End Get
    End Property
    Public ReadOnly Property TetaFormatTal() As String
        Get
            TetaFormatTal = TetaGrader.FormatTal
        End Get
    End Property
    ''' <summary>
    ''' Number of sets over the range: length times 1000 divided by Delning. Example: xBeg 0, xEnd
    ''' 2.0 and Delning 200 give 10; an Area below 1e-6 gives 0, as in Delning.
    ''' </summary>
    Public ReadOnly Property AntalByglar() As Short
        Get
            If Area.num < 0.000001 Then
                AntalByglar = 0
            Else
                AntalByglar = 1000 * (xEnd.num - xBeg.num) / Delning
            End If
        End Get
    End Property
    ''' <summary>
    ''' Builds a label from a fixed leading character, the diameter times 1000, the leg count and
    ''' the spacing. Example: Diameter 0.016, AntalSkar 2 and Delning 200 give the character
    ''' followed by "16 2s200"; AntalSkar 2.5 keeps one decimal and gives "16 2.5s200".
    ''' </summary>
    Default Public ReadOnly Property Description(ByVal id As Integer) As String
        Get
            Dim szDescription As String
            szDescription = Convert.ToChar(934) + (Diameter.num * 1000).ToString("0")
            If AntalSkar.num = Math.Round(AntalSkar.num, 0) Then
                szDescription += " " + AntalSkar.num.ToString("0") + "s" + Delning.ToString("0")
            Else
                szDescription += " " + AntalSkar.num.ToString("0.0") + "s" + Delning.ToString("0")
            End If
            Description = szDescription
        End Get
    End Property
    ''' <summary>
    ''' Marks the row as edited and pending before storing it, so a later Modifierad returns True
    ''' and SetIndataParam writes the buffer.
    ''' </summary>
    Public Sub Save(ByVal iid As Short)
        mModifierad = True
        Me.omEdited.Value = True
        DataAccess(iid, Ref.eRef, Ref.xRef, xBeg.num, xEnd.num, Area.num, Diameter.num, Alpha.num, TetaGrader.num, AntalSkar.num, Littera, "SAVE")
    End Sub
    ''' <summary>
    ''' The ByRef arguments carry the stored row's values back into the editable fields.
    ''' </summary>
    Public Sub Load(ByVal iid As Short)
        DataAccess(iid, Ref.eRef, Ref.xRef, xBeg.num, xEnd.num, Area.num, Diameter.num, Alpha.num, TetaGrader.num, AntalSkar.num, Littera, "LOAD")
    End Sub
    ''' <summary>
    ''' Dispatches on szComnd: SAVE stores xBeg and xEnd relative to xRef, and LOAD adds xRef back.
    ''' Example: xBeg 12.5 with xRef 10 is stored as 2.5 and loaded again as 12.5. Any other command
    ''' returns False and leaves the buffer untouched.
    ''' </summary>
    Public Function DataAccess(ByRef Id As Integer, ByRef eRef As Integer, ByRef xRef As Single, ByRef fxbeg As Single, ByRef fxend As Single, ByRef farea As Single, ByRef fdiam As Single, ByRef falpha As Single, ByRef fteta As Single, ByRef fAntalSkar As Single, ByRef szLittra As String, ByRef szComnd As String)
        Dim key As New AsShearKey
        key.Id = Id
        If szComnd = "LOAD" Then
            Call Load(key, eRef, xRef, fxbeg, fxend, farea, fdiam, falpha, fteta, fAntalSkar, szLittra)
            fxbeg = fxbeg + xRef
            fxend = fxend + xRef
            DataAccess = True
        ElseIf szComnd = "SAVE" Then
            mModifierad = True
            Dim fxbegRel As Single = fxbeg - xRef
            Dim fxendRel As Single = fxend - xRef
            DataAccess = Save(key, eRef, xRef, fxbegRel, fxendRel, farea, fdiam, falpha, fteta, fAntalSkar, szLittra)
        Else
            DataAccess = False
        End If
    End Function
    ''' <summary>
    ''' Copies every field of the stored row into the arguments and returns True; for an id not in
    ''' the buffer it returns False and leaves the arguments as they were.
    ''' </summary>
    Private Function Load(ByVal key As AsShearKey, ByRef eRef As Integer, ByRef xRef As Single, ByRef fxbeg As Single, ByRef fxend As Single, ByRef farea As Single, ByRef fdiam As Single, ByRef falpha As Single, ByRef fteta As Single, ByRef fAntalSkar As Single, ByRef szLittra As String)
        Dim value As AsShearBufferValue
        If AsShearBuffer.ContainsKey(key) Then
            value = AsShearBuffer.Item(key)
            eRef = value.eRef
            xRef = value.xRef
            fxbeg = value.xbeg
            fxend = value.xend
            farea = value.area
            fdiam = value.diam
            falpha = value.alpha
            fteta = value.teta
            fAntalSkar = value.AntalSkar
            szLittra = value.Littra
            Load = True
        Else
            Load = False
        End If
    End Function
    ''' <summary>
    ''' Overwrites an existing row with the same id or adds a new one, so saving one id twice keeps
    ''' a single row; always returns True.
    ''' </summary>
    Private Function Save(ByVal key As AsShearKey, ByRef eRef As Integer, ByRef xRef As Single, ByRef fxbeg As Single, ByRef fxend As Single, ByRef farea As Single, ByRef fdiam As Single, ByRef falpha As Single, ByRef fteta As Single, ByRef fAntalSkar As Single, ByRef szLittra As String)
        Dim value As AsShearBufferValue
        value.eRef = eRef
        value.xRef = xRef
        value.xbeg = fxbeg
        value.xend = fxend
        value.area = farea
        value.diam = fdiam
        value.alpha = falpha
        value.teta = fteta
        value.AntalSkar = fAntalSkar
        value.Littra = szLittra
        If AsShearBuffer.ContainsKey(key) Then
            AsShearBuffer.Item(key) = value
        Else
            AsShearBuffer.Add(key, value)
        End If
        Save = True
    End Function
    ''' <summary>
    ''' Writes nothing unless omEdited is on. Each row is written at an index given by its position
    ''' in the enumeration, not by its key Id, so the written rows are numbered 0 to count-1, and
    ''' the row count goes last at index 0.
    ''' </summary>
    Public Sub SetIndataParam(ByVal id As Integer)
        If omEdited.Value Then
            Dim item As Integer = 0
            For Each KVPair As KeyValuePair(Of AsShearKey, AsShearBufferValue) In AsShearBuffer
                Dim value As AsShearBufferValue = KVPair.Value
                cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Littera, value.Littra, id, item)
                cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_eRef, value.eRef, id, item)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_xRef, value.xRef, id, item)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_xBeg, value.xbeg, id, item)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_xEnd, value.xend, id, item)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Area, value.area, id, item)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_diam, value.diam, id, item)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Beta, value.alpha, id, item)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Teta, value.teta, id, item)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Skar, value.AntalSkar, id, item)
                item += 1
            Next
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Inlagd_Skjuvning_rad_Antal, AsShearBuffer.count, id, 0)
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the buffer from the input parameters and drops the current entries. The loop bound
    ''' is the stored row count minus one, so a count of 0 gives -1 and no rows are added. Rows get
    ''' ids 0 upward, and omEdited turns on only when at least one row exists.
    ''' </summary>
    Public Sub GetIndataParam(ByVal id As Integer)
        Dim key As New AsShearKey
        Dim value As AsShearBufferValue
        Dim count As Integer
        AsShearBuffer.Clear()

        count = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Inlagd_Skjuvning_rad_Antal, id, 0) - 1

        For i As Integer = 0 To count
            value.Littra = cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Littera, id, i)
            value.eRef = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_eRef, id, i)
            value.xRef = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_xRef, id, i)
            value.xbeg = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_xBeg, id, i)
            value.xend = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_xEnd, id, i)
            value.area = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Area, id, i)
            value.diam = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_diam, id, i)
            value.alpha = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Beta, id, i)
            value.teta = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Teta, id, i)
            value.AntalSkar = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Skjuvning_rad_kol_Skar, id, i)
            key.Id = i
            ' value and key are structures, so Add stores copies and reusing them on the next pass
            ' leaves earlier rows unchanged.
            AsShearBuffer.Add(key, value)
        Next
        Me.omEdited.Value = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Inlagd_Skjuvning_rad_Antal, id, 0) > 0
    End Sub
    ''' <summary>
    ''' Sums the area of every row whose range covers fxkrd, with a tolerance of 0.001 at both ends,
    ''' and takes theta from the last covering row in enumeration order. Ranges are compared as
    ''' stored, relative to each row's xRef. Example: a row from 2.0 to 4.0 covers 4.0005 but not
    ''' 4.002. With no covering row fAsw is 0, fteta is unchanged and the result is False.
    ''' </summary>
    Public Function GetAsShearTeta(ByRef fxkrd As Single, ByRef fAsw As Single, ByRef fteta As Single) As Boolean
        Dim eps As Single = 0.001
        Dim found As Boolean
        Dim value As AsShearBufferValue
        fAsw = 0
        found = False
        For Each KVPair As KeyValuePair(Of AsShearKey, AsShearBufferValue) In AsShearBuffer
            value = KVPair.Value
            If fxkrd > value.xbeg - eps And fxkrd < value.xend + eps Then
                fAsw += value.area
                fteta = value.teta
                found = True
            End If
        Next
        GetAsShearTeta = found
    End Function
    ''' <summary>
    ''' Takes diameter, angle, theta and leg count from the first covering row only, with the same
    ''' 0.001 tolerance; with no covering row the outputs stay unchanged and the result is False.
    ''' </summary>
    Public Function GetAsShearDiamBeta(ByRef fxkrd As Single, ByRef fdiam As Single, ByRef fbeta As Single, ByRef fteta As Single, ByRef fAntalSkar As Single) As Boolean
        Dim eps As Single = 0.001
        Dim value As AsShearBufferValue
        For Each KVPair As KeyValuePair(Of AsShearKey, AsShearBufferValue) In AsShearBuffer
            value = KVPair.Value
            If fxkrd > value.xbeg - eps And fxkrd < value.xend + eps Then
                fdiam = value.diam
                fbeta = value.alpha
                fteta = value.teta
                fAntalSkar = value.AntalSkar
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Imports rows from a CSV file whose first row is the header passed to ReadCsvValues.Init.
    ''' Each later row is parsed into the editable fields and saved with ids 0 upward, which
    ''' replaces saved rows with those ids and leaves rows with higher ids in place. Ref is not read
    ''' from the file, so positions are made relative to the current Ref.xRef.
    ''' </summary>
    Public Sub GetValuesFromCsvFile(ByVal szFilePath As String)
        Dim CsvFileXMLBuffert As New clsFileXMLBuffert
        Dim ReadCsvValues As New clsReadCsvValues
        Dim line As Integer
        Dim rows As String = ""

        ' Each Col assignment selects a column, and the ColName that follows names it.
        ReadCsvValues.Cols = 6
        ReadCsvValues.Col = enumAsSkjuvningReadCsv.exBeg
        ReadCsvValues.ColName = "xStart"
        ReadCsvValues.Col = enumAsSkjuvningReadCsv.exend
        ReadCsvValues.ColName = "xSlut"
        ReadCsvValues.Col = enumAsSkjuvningReadCsv.eArea
        ReadCsvValues.ColName = "Area"
        ReadCsvValues.Col = enumAsSkjuvningReadCsv.ediam
        ReadCsvValues.ColName = "Diam"
        ReadCsvValues.Col = enumAsSkjuvningReadCsv.eBeta
        ReadCsvValues.ColName = "Beta"
        ReadCsvValues.Col = enumAsSkjuvningReadCsv.eTeta
        ReadCsvValues.ColName = "Teta"
        ReadCsvValues.Col = enumAsSkjuvningReadCsv.eAntalSkar
        ReadCsvValues.ColName = "AntalSkar"

        CsvFileXMLBuffert.FilePath = szFilePath
        CsvFileXMLBuffert.ReadFile()
        CsvFileXMLBuffert.Reset()

        ' -1 marks that the header row has not been read yet.
        line = -1
        While CsvFileXMLBuffert.GetRow(rows)
            rows = RTrim(rows)
            If line = -1 Then
                ReadCsvValues.Init(rows)
                line = 0
            Else
                ReadCsvValues.ValuesFormCsvString(rows)

                xBeg.txt = ReadCsvValues.GetColValue(enumAsSkjuvningReadCsv.exBeg)
                xEnd.txt = ReadCsvValues.GetColValue(enumAsSkjuvningReadCsv.exend)
                Area.txtbase = ReadCsvValues.GetColValue(enumAsSkjuvningReadCsv.eArea)
                Diameter.txt = ReadCsvValues.GetColValue(enumAsSkjuvningReadCsv.ediam)
                Alpha.txt = ReadCsvValues.GetColValue(enumAsSkjuvningReadCsv.eBeta)
                TetaGrader.txt = ReadCsvValues.GetColValue(enumAsSkjuvningReadCsv.eTeta)
                AntalSkar.txt = ReadCsvValues.GetColValue(enumAsSkjuvningReadCsv.eAntalSkar)

                Call Save(line)
                line += 1
            End If
        End While

    End Sub

End Class
