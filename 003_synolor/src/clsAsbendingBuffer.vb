' Holds one editable bending-reinforcement bar in public fields, plus a dictionary of saved bars
' keyed by integer id. Save(iid) and Load(iid) copy between the fields and the dictionary, while
' DataAccess and the public Load/Save overloads exchange bars with other code. Positions may be
' stored relative to an offset xRef, which the reading paths add back. SetIndataParam and
' GetIndataParam copy the whole dictionary to and from cyraDex.InputParam. GetValuesFromCsvFile
' imports bars row by row through the fields, and Weight totals the stored bars.
Option Strict Off
Option Explicit On
Imports System.Diagnostics

Public Class clsAsbendingBuffer
    Public Littera As String = Nothing
    Public Envelope As enumEnvelope
    Public xBeg As New clsFlyttal(-9.99R, 999.99R, "##0.00")  'Relativ pos
    Public xEnd As New clsFlyttal(-9.99R, 999.99R, "##0.00")
    Public Layer As New clsHelTal(1, 10, 0)
    Public Edgedist As New clsFlyttal(0.0R, 99.99R, "##0.00")

    Public Area As New clsFlyttal
    Public diam As New clsFlyttal(0.001R, 0.099R, "###.0")   'Diameter
    Public Lbj As New clsFlyttal
    Public Lbk As New clsFlyttal
    Public omEdited As New clsCheckJN
    Public Ref As New clsRef
    ''' <summary>
    ''' Passed as the Niva level to the private Save and Load; Option Strict Off converts it to and
    ''' from Integer there.
    ''' </summary>
    Private iNiva As Boolean
    ''' <summary>
    ''' Set by Save(iid) and cleared when Modifierad reports it.
    ''' </summary>
    Private mModifierad As Boolean

    Private buffer As New Dictionary(Of AsBendingKey, AsBendingBufferValue)
    ''' <summary>
    ''' xbeg and xEnd are stored relative to xRef. The public Save stores xRef 0, so positions saved
    ''' through it are absolute.
    ''' </summary>
    Protected Structure AsBendingBufferValue
        Dim Envelope As enumEnvelope
        Dim Lager As Integer
        Dim Niva As Integer
        Dim eRef As enumRef
        Dim xRef As Single
        Dim xbeg As Single
        Dim xEnd As Single
        Dim Area As Single
        Dim diam As Single
        Dim lbj As Single
        Dim lbk As Single
        Dim Kantavstand As Single
        Dim szLittra As String
    End Structure

    Protected Structure AsBendingKey
        Dim Id As Integer
    End Structure


    ''' <summary>
    ''' Area's limits, format and base are set here instead of through constructor arguments.
    ''' omEdited starts False, so SetIndataParam writes nothing until a bar is saved or read in.
    ''' </summary>
    Public Sub New()

        Area.MaxTal = 0.999999R
        Area.MinTal = 0.0R
        Area.FormatTal = "###0"
        Area.base = 6

        Lbj.MinTal = 0.0R
        Lbj.MaxTal = 99.99R
        Lbj.FormatTal = "##0.00"

        Lbk.MinTal = 0.0R
        Lbk.MaxTal = 99.99R
        Lbk.FormatTal = "##0.00"

        omEdited.Value = False

    End Sub
    Public Sub clear()
        buffer.Clear()
    End Sub

    Public Function count() As Integer
        count = buffer.Count
    End Function
    ''' <summary>
    ''' Negative when xEnd lies before xBeg. The result is in the same unit as the positions.
    ''' </summary>
    Public ReadOnly Property Lengd() As Single
        Get
            Lengd = xEnd.num - xBeg.num
        End Get
    End Property

    ''' <summary>
    ''' Positions are multiplied by 1000 and rounded to whole numbers. Example: xBeg 1.2 and xEnd
    ''' 3.45 give "from 1200 to 3450, length 2250".
    ''' </summary>
    Public ReadOnly Property Description() As String
        Get
            If (clsfrm.CurrentLanguage = enumLanguage.Sv) Then
                Description = "As=" & Area.txt & " mm2, från " & (xBeg.num * 1000.0F).ToString("0") & " till " & (xEnd.num * 1000.0F).ToString("0") & ", längd " & (Lengd * 1000.0F).ToString("0")
            Else
                Description = "As=" & Area.txt & " mm2, from " & (xBeg.num * 1000.0F).ToString("0") & " to " & (xEnd.num * 1000.0F).ToString("0") & ", length " & (Lengd * 1000.0F).ToString("0")
            End If
        End Get
    End Property
    ''' <summary>
    ''' Gives spacing from area per unit width. One bar's area is diam²·π/4, so Area divided by it
    ''' gives bars per unit, and 1000 divided by that gives the spacing. Example: diam 0.016 gives
    ''' 2.011e-4 per bar; Area 0.001005 then means 5 bars and spacing 200. Areas under 1e-6 read as
    ''' spacing 0.
    ''' </summary>
    Public Property Delning() As Short
        Get
            If (Area.num < 0.000001R) Then
                Delning = 0
            Else
                Delning = CShort(1000.0R / (Area.num / (diam.num ^ 2 * pi() / 4.0R)))
            End If

        End Get
        Set(value As Short)
            ' Inverse of the getter. Spacing 200 with diam 0.016 sets Area to 1000/200 × 2.011e-4
            ' = 0.001005, and 0 clears the area.
            If (value = 0) Then
                Area.num = 0
            Else
                Area.num = CSng(1000.0R / value * (diam.num ^ 2 * pi() / 4.0R))
            End If
        End Set
    End Property
    ''' <summary>
    ''' Stores the current field values under iid through the private overload, keeping Ref.eRef and
    ''' Ref.xRef. It also marks the bar as edited so Modifierad and SetIndataParam act on it.
    ''' Debug.Print writes only in debug builds.
    ''' </summary>
    Public Sub Save(iid As Short)
        Dim key As New AsBendingKey

        key.Id = iid
        mModifierad = True
        omEdited.Value = True

        Dim myref = Me.Ref.eRef
        Debug.Print("Save" & iid.ToString & vbTab & Me.Littera & vbTab & Me.Lbj.txt)

        Me.Save(key, Me.Envelope, myref, Me.Ref.xRef, Me.xBeg.num, Me.xEnd.num, Me.Area.num, Me.diam.num,
         Me.Lbj.num, Me.Lbk.num, Me.Layer.num, Me.iNiva, Me.Edgedist.num, Me.Littera)
    End Sub

    ''' <summary>
    ''' Fills the fields from the entry for iid, including Ref.xRef, so positions come back relative
    ''' to it. If iid is absent, every field keeps its value, but myref stays at its default and is
    ''' still copied into Ref.eRef.
    ''' </summary>
    Public Sub Load(iid As Short)
        Dim key As New AsBendingKey
        Dim myref As enumRef

        key.Id = iid

        Me.Load(key, Me.Envelope, myref, Me.Ref.xRef, Me.xBeg.num, Me.xEnd.num, Me.Area.num, Me.diam.num,
         Me.Lbj.num, Me.Lbk.num, Me.Layer.num, Me.iNiva, Me.Edgedist.num, Me.Littera)
        Debug.Print("load" & iid.ToString & vbTab & Me.Littera & vbTab & Me.Lbj.txt)
        Me.Ref.eRef = myref

    End Sub

    ''' <summary>
    ''' Read-and-reset: returns True once after a Save while omEdited is set, then False until the
    ''' next Save.
    ''' </summary>
    Public Function Modifierad() As Boolean
        If (Me.omEdited.Value = True And mModifierad = True) Then
            Modifierad = True
            mModifierad = False
        Else
            Modifierad = False
        End If
    End Function
    ''' <summary>
    ''' LOAD makes stored relative positions absolute by adding xRef. SAVE subtracts xRef before
    ''' storing, and since the arguments are ByRef, the caller's fxbeg and fxend change too.
    ''' Example: xRef 2.0 and fxbeg 5.0 store 3.0, and a later LOAD returns 5.0. A missing id on
    ''' LOAD, or any other command, returns False.
    ''' </summary>
    Public Function DataAccess(ByRef id As Integer, ByRef Envelope As enumEnvelope, ByRef eRef As enumRef, ByRef xRef As Single, ByRef fxbeg As Single, ByRef fxend As Single, ByRef farea As Single, ByRef fdiam As Single, ByRef flbj As Single, ByRef flbk As Single, ByRef iLager As Integer, ByRef iNiva As Integer, ByRef fKantavstand As Single, ByRef szLittra As String, ByRef szComnd As String)
        Dim key As New AsBendingKey

        key.Id = id
        If (szComnd = "LOAD") Then
            If (CBool(Me.Load(key, Envelope, eRef, xRef, fxbeg, fxend, farea, fdiam, flbj, flbk, iLager, iNiva, fKantavstand, szLittra))) Then
                fxbeg = fxbeg + xRef
                fxend = fxend + xRef
                DataAccess = True
            Else
                DataAccess = False
            End If
        ElseIf (szComnd = "SAVE") Then
            fxbeg = fxbeg - xRef
            fxend = fxend - xRef
            DataAccess = Me.Save(key, Envelope, eRef, xRef, fxbeg, fxend, farea, fdiam, flbj, flbk, iLager, iNiva, fKantavstand, szLittra)
        Else
            DataAccess = False
        End If
    End Function
    ''' <summary>
    ''' Chosen over the private overload because id is an Integer, not a key. It returns absolute
    ''' positions by adding the stored xRef but does not hand back eRef or xRef. A missing id
    ''' returns False with outputs untouched.
    ''' </summary>
    Public Function Load(ByRef id As Integer, ByRef Envelope As enumEnvelope, ByRef fxbeg As Single, ByRef fxend As Single, ByRef farea As Single, ByRef fdiam As Single, ByRef flbj As Single, ByRef flbk As Single, ByRef iLager As Integer, ByRef iNiva As Integer, ByRef fKantavstand As Single, ByRef szLittra As String)
        Dim key As New AsBendingKey
        Dim val As AsBendingBufferValue

        key.Id = id
        If (buffer.ContainsKey(key)) Then
            val = buffer.Item(key)
            Envelope = val.Envelope
            iLager = val.Lager
            iNiva = val.Niva
            fxbeg = val.xbeg + val.xRef
            fxend = val.xEnd + val.xRef
            farea = val.Area
            fdiam = val.diam
            flbj = val.lbj
            flbk = val.lbk
            fKantavstand = val.Kantavstand
            szLittra = val.szLittra
            Return (True)
        Else
            Return (False)
        End If
    End Function

    ''' <summary>
    ''' If the span is shorter than lbj + lbk + 1, the bar is recentred on its midpoint with length
    ''' 1 + 2·lbj. Example: 2 to 3 with lbj = lbk = 0.6 gives 1 &lt; 2.2, midpoint 2.5, and a bar
    ''' from 1.4 to 3.6. The adjusted ends are computed values, so the caller's fxbeg and fxend stay
    ''' as they were.
    ''' </summary>
    Public Function SaveWithLenghtCheck(ByRef id As Integer, ByRef Envelope As enumEnvelope, ByRef fxbeg As Single, ByRef fxend As Single, ByRef farea As Single, ByRef fdiam As Single, ByRef flbj As Single, ByRef flbk As Single, ByRef iLager As Integer, ByRef iNiva As Integer, ByRef fKantavstand As Single, ByRef szLittra As String)
        If (fxend - fxbeg < flbj + flbk + 1) Then
            Dim _xbeg As Single = (fxend + fxbeg) / 2
            Return Save(id, Envelope, _xbeg - 0.5R - flbj, _xbeg + 0.5R + flbj, farea, fdiam, flbj, flbk, iLager, iNiva, fKantavstand, szLittra)
        Else
            Return Save(id, Envelope, fxbeg, fxend, farea, fdiam, flbj, flbk, iLager, iNiva, fKantavstand, szLittra)
        End If
    End Function

    ''' <summary>
    ''' Stores eRef = eBeg and xRef = 0, so positions saved here are absolute and later reads add
    ''' nothing. It replaces any entry with the same id and returns True.
    ''' </summary>
    Public Function Save(ByRef id As Integer, ByRef Envelope As enumEnvelope, ByRef fxbeg As Single, ByRef fxend As Single, ByRef farea As Single, ByRef fdiam As Single, ByRef flbj As Single, ByRef flbk As Single, ByRef iLager As Integer, ByRef iNiva As Integer, ByRef fKantavstand As Single, ByRef szLittra As String)
        Dim val As AsBendingBufferValue
        Dim key As New AsBendingKey

        key.Id = id

        val.Envelope = Envelope
        val.Lager = iLager
        val.Niva = iNiva
        val.eRef = enumRef.eBeg
        val.xRef = 0.0
        val.xbeg = fxbeg
        val.xEnd = fxend
        val.Area = farea
        val.diam = fdiam
        val.lbj = flbj
        val.lbk = flbk
        val.Kantavstand = fKantavstand
        val.szLittra = szLittra


        If (buffer.ContainsKey(key) = True) Then
            buffer(key) = val
        Else
            buffer.Add(key, val)
        End If

        Return (True)

    End Function
    ''' <summary>
    ''' Unlike the public Load, this hands back the raw stored positions together with eRef and
    ''' xRef, and the caller applies the offset.
    ''' </summary>
    Private Function Load(ByVal key As AsBendingKey, ByRef Envelope As enumEnvelope, ByRef eRef As enumRef, ByRef xRef As Single, ByRef fxbeg As Single, ByRef fxend As Single, ByRef farea As Single, ByRef fdiam As Single, ByRef flbj As Single, ByRef flbk As Single, ByRef lLager As Integer, ByRef lNiva As Integer, ByRef fKantavstand As Single, ByRef szLittra As String)
        Dim val As AsBendingBufferValue

        If (buffer.ContainsKey(key) = True) Then
            val = buffer(key)
            Envelope = val.Envelope
            lLager = val.Lager
            lNiva = val.Niva
            eRef = val.eRef
            xRef = val.xRef
            fxbeg = val.xbeg
            fxend = val.xEnd
            farea = val.Area
            fdiam = val.diam
            flbj = val.lbj
            flbk = val.lbk
            fKantavstand = val.Kantavstand
            szLittra = val.szLittra
            Return (True)
        End If

        Return (False)

    End Function


    ''' <summary>
    ''' Stores exactly what it is given, including a non-zero xRef, so positions stay relative until
    ''' read through DataAccess or the public Load.
    ''' </summary>
    Private Function Save(ByVal key As AsBendingKey, ByRef Envelope As enumEnvelope, ByRef eRef As enumRef, ByRef xRef As Single, ByRef fxbeg As Single, ByRef fxend As Single, ByRef farea As Single, ByRef fdiam As Single, ByRef flbj As Single, ByRef flbk As Single, ByRef lLager As Integer, ByRef lNiva As Integer, ByRef fKantavstand As Single, ByRef szLittra As String)
        Dim val As AsBendingBufferValue

        val.Envelope = Envelope
        val.Lager = lLager
        val.Niva = lNiva
        val.eRef = eRef
        val.xRef = xRef
        val.xbeg = fxbeg
        val.xEnd = fxend
        val.Area = farea
        val.diam = fdiam
        val.lbj = flbj
        val.lbk = flbk
        val.Kantavstand = fKantavstand
        val.szLittra = szLittra


        If (buffer.ContainsKey(key) = True) Then
            buffer(key) = val
        Else
            buffer.Add(key, val)
        End If

        Return (True)

    End Function


    ''' <summary>
    ''' Sums length times area over all stored bars and multiplies by 7800. xRef cancels out of each
    ''' length, and a bar with xEnd before xbeg lowers the total.
    ''' </summary>
    Public Function Weight() As Single
        Dim totWeight As Single = 0
        Dim totLength As Single

        For Each kValPair In buffer
            Dim val As AsBendingBufferValue
            val = kValPair.Value
            totLength = val.xEnd - val.xbeg
            totWeight = totWeight + totLength * val.Area
        Next kValPair
        Return totWeight * 7800.0F


    End Function
    ''' <summary>
    ''' Each bar becomes column iCount, in dictionary enumeration order. The bar count is written
    ''' last so a reader knows how many columns to take. Niva is not among the written values.
    ''' </summary>
    Public Sub SetIndataParam(id As Integer)
        Dim iCount As Integer = 0


        If (Me.omEdited.Value <> True) Then Exit Sub

        For Each kValPair In buffer
            Dim val = kValPair.Value
            cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Littera, val.szLittra, id, iCount)
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Kant, val.Envelope, id, iCount)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_eRef, CInt(val.eRef), id, iCount)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_xRef, val.xRef, id, iCount)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_xBeg, val.xbeg, id, iCount)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_xEnd, val.xEnd, id, iCount)
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Lager, val.Lager, id, iCount)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_KantAvstand, val.Kantavstand, id, iCount)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Area, val.Area, id, iCount)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_diam, val.diam, id, iCount)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Lbj, val.lbj, id, iCount)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Lbk, val.lbk, id, iCount)
            iCount = iCount + 1
            val = Nothing
        Next kValPair
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Inlagd_Bojning_rad_Antal, Me.buffer.Count, id)

    End Sub
    ''' <summary>
    ''' Discards the current buffer and rebuilds it from the stored parameters, renumbering ids 0 to
    ''' count − 1 whatever ids were used when saving. val is reused across rows and Niva is never
    ''' read, so it stays 0.
    ''' </summary>
    Public Sub GetIndataParam(id As Integer)
        Dim key As New AsBendingKey
        Dim val As AsBendingBufferValue

        buffer.Clear()
        For i As Integer = 0 To cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Inlagd_Bojning_rad_Antal, id) - 1
            val.szLittra = cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Littera, id, i)
            val.Envelope = CType(cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Kant, id, i), enumEnvelope)
            val.eRef = CType(cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Inlagd_Bojning_rad_kol_eRef, id, i), enumRef)
            val.xRef = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_xRef, id, i)
            val.xbeg = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_xBeg, id, i)
            val.xEnd = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_xEnd, id, i)
            val.Lager = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Lager, id, i)
            val.Kantavstand = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_KantAvstand, id, i)
            val.Area = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Area, id, i)
            val.diam = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_diam, id, i)
            val.lbj = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Lbj, id, i)
            val.lbk = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Inlagd_Bojning_rad_kol_Lbk, id, i)
            key.Id = i
            buffer.Add(key, val)
        Next i
        ' omEdited follows whether any bars were read, so an empty set is not written back by
        ' SetIndataParam.
        Me.omEdited.Value = (cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Inlagd_Bojning_rad_Antal, id) > 0)

    End Sub
    ''' <summary>
    ''' The first row is the header that places each named column, and every later row is parsed
    ''' into the fields and saved under the next id from 0. The buffer is not cleared first, so
    ''' entries with ids beyond the imported rows remain. Ref keeps its current value for every row,
    ''' and the fields end up holding the last row.
    ''' </summary>
    Public Sub GetValuesFromCsvFile(ByVal szFilePath As String)
        Dim FileXml As New clsFileXMLBuffert
        Dim csvReader As New clsReadCsvValues
        Dim iRowCount As Integer
        Dim rowText As String = ""

        csvReader.Cols = 10
        csvReader.Col = enumAsBojningReadCsv.eKant : csvReader.ColName = "Kant"
        csvReader.Col = enumAsBojningReadCsv.eLittera : csvReader.ColName = "Littera"
        csvReader.Col = enumAsBojningReadCsv.exBeg : csvReader.ColName = "xStart"
        csvReader.Col = enumAsBojningReadCsv.exend : csvReader.ColName = "xSlut"
        csvReader.Col = enumAsBojningReadCsv.eArea : csvReader.ColName = "Area"
        csvReader.Col = enumAsBojningReadCsv.ediam : csvReader.ColName = "Diam"
        csvReader.Col = enumAsBojningReadCsv.eLbj : csvReader.ColName = "Lbv"
        csvReader.Col = enumAsBojningReadCsv.eLbk : csvReader.ColName = "Lbh"
        csvReader.Col = enumAsBojningReadCsv.eLager : csvReader.ColName = "Lager"
        csvReader.Col = enumAsBojningReadCsv.eKantAvstand : csvReader.ColName = "Kantavstand"

        FileXml.FilePath = szFilePath
        Call FileXml.ReadFile()
        Call FileXml.Reset()
        iRowCount = -1

        While FileXml.GetRow(rowText)
            rowText = RTrim(rowText)
            If (iRowCount = -1) Then
                csvReader.Init(rowText)
                iRowCount = 0
            Else
                csvReader.ValuesFormCsvString(rowText)
                ' Trimmed, upper-cased "TOP", "ÖK" or "1" selects the top edge (min envelope). Any
                ' other text, including empty, selects the bottom (max).
                Select Case UCase(Trim(csvReader.GetColValue(enumAsBojningReadCsv.eKant)))
                    Case "TOP", "ÖK", "1"
                        Me.Envelope = enumEnvelope.min
                    Case Else
                        Me.Envelope = enumEnvelope.max
                End Select
                Me.Littera = csvReader.GetColValue(enumAsBojningReadCsv.eLittera)
                Me.xBeg.txt = csvReader.GetColValue(enumAsBojningReadCsv.exBeg)
                Me.xEnd.txt = csvReader.GetColValue(enumAsBojningReadCsv.exend)
                Me.Area.txtbase = csvReader.GetColValue(enumAsBojningReadCsv.eArea)
                Me.diam.txt = csvReader.GetColValue(enumAsBojningReadCsv.ediam)
                Me.Lbj.txt = csvReader.GetColValue(enumAsBojningReadCsv.eLbj)
                Me.Lbk.txt = csvReader.GetColValue(enumAsBojningReadCsv.eLbk)
                Me.Layer.txt = csvReader.GetColValue(enumAsBojningReadCsv.eLager)
                Me.Edgedist.txt = csvReader.GetColValue(enumAsBojningReadCsv.eKantAvstand)
                Save(CShort(iRowCount))
                iRowCount += 1
            End If
        End While

    End Sub
    ''' <summary>
    ''' Column slots passed to csvReader.Col when naming each column and to GetColValue when reading
    ''' a row.
    ''' </summary>
    Private Enum enumAsBojningReadCsv
        eKant = 0
        eLittera = 1
        eRef = 2
        exBeg = 3
        exend = 4
        eArea = 5
        ediam = 6
        eLbj = 7
        eLbk = 8
        eLager = 9
        eKantAvstand = 10
    End Enum
End Class
