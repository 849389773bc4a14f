''' <summary>
''' Keeps the geometry of a beam's cross sections in a dictionary keyed by line and section index;
''' each entry holds a position scrd, the heights hok and huk, the width bw, Nexc and a support
''' flag. Entries come from initialize or Add (evenly spaced), from the Add, DataAccess and save
''' overloads, from GetIndataParam or from a CSV file. They are read back through the Load
''' overloads, GetMatt, and the interpolating dfx and hfx. The public clsFlyttal fields act as an
''' edit buffer: Load(Section) copies one stored entry into them, and save(Section) or Update writes
''' them back for the current Line and raises a modified flag that Modifierad reads and clears.
''' CountList tracks the last added section index per line, so Count, maxscrd and the interpolation
''' assume sections are added in ascending order from 0.
''' </summary>
Public Class clsPathGeometry_bas
    ''' <summary>
    ''' Value stored per section in Lista; being a structure it is copied on every read from the
    ''' dictionary, so changes must be written back under the key.
    ''' </summary>
    Protected Structure TvarsnittBufferValue
        Public Node As String
        Public scrd As Single
        Public notInUseScrd As Single
        Public hok As Single
        Public huk As Single
        Public bw As Single
        Public Nexc As Single
        Public Support As Boolean
    End Structure

    ''' <summary>
    ''' Dictionary key pairing a line number with a section index; two keys are equal when both
    ''' fields match.
    ''' </summary>
    Protected Structure SectionKey
        Public Line As Integer
        Public Section As Integer
    End Structure

    Public node As String
    Public scrd As New clsFlyttal
    Public otherCoord As New clsFlyttal
    Public hok As New clsFlyttal
    Public huk As New clsFlyttal
    Public bw As New clsFlyttal
    Public Nexc As New clsFlyttal
    Public Support As New clsCheckJN
    Public Section As New clsSection
    ''' <summary>
    ''' Offset subtracted from huk in d; with huk 0.8 and the default 0.05, d returns 0.75.
    ''' </summary>
    Public Property chkuk As Single = 0.05
    Public Property chkok As Single = 0.05
    Public Property Line As Integer
    ''' <summary>
    ''' When False, SetIndataParam and GetIndataParam do nothing.
    ''' </summary>
    Public Property SetAndGetIndataParam As Boolean = False
    ''' <summary>
    ''' Shared by every instance and reloaded from application settings on each construction, so a
    ''' value set on one instance affects CheckSupport on all of them.
    ''' </summary>
    Public Shared DoubleSectionsAtSupport As Boolean = True

    Private Enum enumGeometri
        ex = 0
        ehok = 1
        ehuk = 2
        ebw = 3
        enexc = 4
        eupplag = 5
    End Enum

    ''' <summary>
    ''' Starts at -1 so the first ModifieradSupport call always reports a change, since a real count
    ''' is never negative.
    ''' </summary>
    Protected CountSupport As Integer = -1
    Protected m_Modifierad As Boolean = False
    ''' <summary>
    ''' Holds all sections of all lines; CountList maps each line to the index of its most recently
    ''' added section.
    ''' </summary>
    Protected Lista As New Dictionary(Of SectionKey, TvarsnittBufferValue)
    Protected CountList As New Dictionary(Of Integer, Integer)

    ''' <summary>
    ''' Sets display ranges and formats for the edit fields, loads the shared support setting, then
    ''' calls Modifierad to leave the modified flag cleared.
    ''' </summary>
    Public Sub New()
        scrd.MinTal = 0.0
        scrd.MaxTal = 999.9
        scrd.FormatTal = "##0.00"
        scrd.num = 19

        hok.MinTal = 0.0
        hok.MaxTal = 9999.9
        hok.FormatTal = "###0"
        hok.num = 0

        huk.MinTal = 0.0
        huk.MaxTal = 9999.9
        huk.FormatTal = "###0"
        huk.num = 0

        bw.MinTal = 0.0
        bw.MaxTal = 99999.9
        bw.FormatTal = "###0"
        bw.num = 0

        Nexc.MinTal = -99.9
        Nexc.MaxTal = 99.9
        Nexc.FormatTal = "####0"

        Support.Value = False
        GetSettings()
        Modifierad()
    End Sub
    Public Property NoOfSections As Integer
    ''' <summary>
    ''' Zeroes the numeric edit fields and clears the support flag; node and the stored sections are
    ''' left unchanged.
    ''' </summary>
    Public Sub init()
        scrd.num = 0
        hok.num = 0
        huk.num = 0
        bw.num = 0
        Nexc.num = 0
        Support.Value = False
    End Sub

    ''' <summary>
    ''' Empties both dictionaries, after which Valid returns False and Count or maxscrd will throw
    ''' for any line; NoOfSections keeps its old value.
    ''' </summary>
    Public Sub clear()
        Lista.Clear()
        CountList.Clear()
    End Sub

    Public Function omBalk() As Boolean
        Return Section.Balk
    End Function

    Public Function TvrTyp() As Integer
        Return Section.Typ
    End Function

    ''' <summary>
    ''' Uses the support flag currently in the edit buffer rather than the stored one, for the
    ''' current Line.
    ''' </summary>
    Public Function isSupport(ByVal Section As Integer) As Boolean
        Return CheckSupport(Line, Section, Support.Value)
    End Function

    ''' <summary>
    ''' Reads the stored flag; a missing key gives False without consulting CheckSupport.
    ''' </summary>
    Public Function isSupport(ByVal Line As Integer, ByVal Section As Integer) As Boolean
        Dim keyPointer As New SectionKey
        keyPointer.Line = Line
        keyPointer.Section = Section
        If Lista.ContainsKey(keyPointer) Then
            Return CheckSupport(Line, Section, Lista(keyPointer).Support)
        Else
            Return False
        End If
    End Function

    Public Sub initialize(ByVal NoOfSections As Integer, ByVal Lengd As Single)
        Lista.Clear()
        CountList.Clear()
        Dim val As New TvarsnittBufferValue
        Dim key As SectionKey
        Dim scrd As Single = 0
        Dim deltaScrd As Single = Lengd / (NoOfSections - 1)
        val.bw = 1.0
        val.hok = 1.0
        val.huk = 1.0
        val.Nexc = -0.5

        For idx As Integer = 0 To NoOfSections - 1
            key.Line = 0
            key.Section = idx
            val.scrd = scrd
            scrd += deltaScrd
            Lista.Add(key, val)
        Next
        ' Records the last index directly because Lista.Add bypasses the private save that
        ' normally updates CountList.
        CountList.Add(0, NoOfSections - 1)
    End Sub

    Public Sub Add(ByVal NoOfSections As Integer, ByVal Lengd As Single)
        CountList.Clear()
        Dim key As SectionKey
        Dim scrd As Single = 0
        Dim deltaScrd As Single = Lengd / (NoOfSections - 1)
        Dim val As TvarsnittBufferValue
        key.Line = 0
        key.Section = 0
        ' The copy of section 0 is taken before Clear, so its heights, width, Nexc and support
        ' become the template for every new section.
        val = Lista(key)
        Lista.Clear()

        For idx As Integer = 0 To NoOfSections - 1
            key.Line = 0
            key.Section = idx
            val.scrd = scrd
            scrd += deltaScrd
            Lista.Add(key, val)
        Next
        CountList.Add(0, NoOfSections - 1)
    End Sub

    ''' <summary>
    ''' Stores a symmetric section: h is used for both hok and huk and Nexc is set to -h/2, so h 0.6
    ''' gives Nexc -0.3.
    ''' </summary>
    Public Function Add(ByRef Line As Integer, ByRef Section As Integer, ByRef node As String, ByRef scrd As Single, ByRef notInUseScrd As Single, ByRef h As Single, ByRef bw As Single, ByRef bSupport As Boolean)
        Dim keyPointer As New SectionKey
        keyPointer.Line = Line
        keyPointer.Section = Section
        Return save(keyPointer, node, scrd, notInUseScrd, h, h, bw, -h / 2, bSupport)
    End Function

    Public Function Add(ByRef Line As Integer, ByRef Section As Integer, ByRef node As String, ByRef scrd As Single, ByRef h As Single, ByRef bw As Single, ByRef bSupport As Boolean)
        Dim keyPointer As New SectionKey
        keyPointer.Line = Line
        keyPointer.Section = Section
        Return save(keyPointer, node, scrd, h, h, bw, -h / 2, bSupport)
    End Function

    ''' <summary>
    ''' Bridges an integer support flag to the Boolean API: 1 means support on input and output, any
    ''' other input value means no support. The literals passed for node and scrd receive the loaded
    ''' values but those are discarded.
    ''' </summary>
    Public Function Load(ByRef Line As Integer, ByRef Section As Integer, ByRef hok As Single, ByRef huk As Single, ByRef bw As Single, ByRef Nexc As Single, ByRef iSupport As Integer)
        Dim Support As Boolean
        Support = iSupport = 1
        Load = DataAccess(Line, Section, 0, 0, hok, huk, bw, Nexc, Support, "LOAD")
        If Support = True Then
            iSupport = 1
        Else
            iSupport = 0
        End If
    End Function

    ''' <summary>
    ''' Dispatches on COMND to the private load or save overload that carries notInUsrScrd; any
    ''' other command returns False without touching the arguments.
    ''' </summary>
    Public Function DataAccess(ByRef Line As Integer, ByRef Section As Integer, ByRef node As String, ByRef scrd As Single, ByRef notInUsrScrd As Single, ByRef hok As Single, ByRef huk As Single, ByRef bw As Single, ByRef Nexc As Single, ByRef Support As Boolean, ByRef COMND As String)
        Dim keyPointer As New SectionKey
        keyPointer.Line = Line
        keyPointer.Section = Section
        If COMND = "LOAD" Then
            Return Load(keyPointer, node, scrd, notInUsrScrd, hok, huk, bw, Nexc, Support)
        ElseIf COMND = "SAVE" Then
            Return save(keyPointer, node, scrd, notInUsrScrd, hok, huk, bw, Nexc, Support)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Same dispatch as the overload above but without notInUsrScrd, so a save through it leaves
    ''' that field at zero.
    ''' </summary>
    Public Function DataAccess(ByRef Line As Integer, ByRef Section As Integer, ByRef node As String, ByRef scrd As Single, ByRef hok As Single, ByRef huk As Single, ByRef bw As Single, ByRef Nexc As Single, ByRef Support As Boolean, ByRef COMND As String)
        Dim keyPointer As New SectionKey
        keyPointer.Line = Line
        keyPointer.Section = Section
        If COMND = "LOAD" Then
            Return Load(keyPointer, node, scrd, hok, huk, bw, Nexc, Support)
        ElseIf COMND = "SAVE" Then
            Return save(keyPointer, node, scrd, hok, huk, bw, Nexc, Support)
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies every field of the stored entry into the ByRef arguments; on a missing key the
    ''' arguments keep their incoming values and False is returned.
    ''' </summary>
    Private Function Load(key As SectionKey,
                          ByRef node As String,
                          ByRef scrd As Single,
                          ByRef notInUsrScrd As Single,
                          ByRef hok As Single,
                          ByRef huk As Single,
                          ByRef bw As Single,
                          ByRef Nexc As Single, ByRef Support As Boolean)
        If Lista.ContainsKey(key) Then
            With Lista(key)
                node = .Node
                scrd = .scrd
                notInUsrScrd = .notInUseScrd
                hok = .hok
                huk = .huk
                bw = .bw
                Nexc = .Nexc
                Support = .Support
            End With
            Return True
        Else
            Return False
        End If
    End Function

    Private Function Load(key As SectionKey, ByRef node As String, ByRef scrd As Single, ByRef hok As Single, ByRef huk As Single, ByRef bw As Single, ByRef Nexc As Single, ByRef Support As Boolean)
        If Lista.ContainsKey(key) Then
            With Lista(key)
                node = .Node
                scrd = .scrd
                hok = .hok
                huk = .huk
                bw = .bw
                Nexc = .Nexc
                Support = .Support
            End With
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Returns the position and the effective support flag, so with DoubleSectionsAtSupport on a
    ''' section marked as support can still report False.
    ''' </summary>
    Public Function Load(ByRef Line As Integer, ByRef Section As Integer, ByRef scrd As Single, ByRef Support As Boolean)
        Dim keyPointer As New SectionKey
        keyPointer.Line = Line
        keyPointer.Section = Section
        If Lista.ContainsKey(keyPointer) Then
            With Lista(keyPointer)
                scrd = .scrd
                Support = CheckSupport(Line, Section, .Support)
            End With
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' With DoubleSectionsAtSupport on, a support is recognised only on the first of a pair: the
    ''' stored flag must be set and the next section on the same line must also be flagged. If
    ''' sections 3 and 4 are both flagged, section 3 reports True, while section 4 reports True only
    ''' if section 5 is flagged too. With the setting off the stored flag is returned unchanged.
    ''' </summary>
    Protected Overridable Function CheckSupport(ByRef Line As Integer, ByRef Section As Integer, ByRef Support As Boolean) As Boolean
        If Support Then
            If DoubleSectionsAtSupport Then
                Dim keyPointer As New SectionKey
                keyPointer.Line = Line
                keyPointer.Section = Section + 1
                If Lista.ContainsKey(keyPointer) Then
                    Return Lista(keyPointer).Support
                Else
                    Return False
                End If
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Copies the stored entry for the current Line into the public edit fields so the user can
    ''' change them; save(Section) or Update writes them back.
    ''' </summary>
    Public Function Load(ByVal Section As Integer)
        Dim keyPointer As New SectionKey
        keyPointer.Line = Line
        keyPointer.Section = Section
        If Lista.ContainsKey(keyPointer) Then
            With Lista(keyPointer)
                node = .Node
                scrd.num = .scrd
                hok.num = .hok
                huk.num = .huk
                bw.num = .bw
                Nexc.num = .Nexc
                Support.Value = .Support
            End With
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds a fresh entry from the arguments and replaces any existing one completely; it always
    ''' returns True.
    ''' </summary>
    Private Function save(key As SectionKey, ByRef node As String, ByRef scrd As Single, ByRef notInUseScrd As Single, ByRef hok As Single, ByRef huk As Single, ByRef bw As Single, ByRef Nexc As Single, ByRef Support As Boolean)
        Dim newvalue As New TvarsnittBufferValue
        newvalue.Node = node
        newvalue.scrd = scrd
        newvalue.notInUseScrd = notInUseScrd
        newvalue.hok = hok
        newvalue.huk = huk
        newvalue.bw = bw
        newvalue.Nexc = Nexc
        newvalue.Support = Support
        save(key, newvalue)
        Return True
    End Function

    Private Function save(key As SectionKey, ByRef node As String, ByRef scrd As Single, ByRef hok As Single, ByRef huk As Single, ByRef bw As Single, ByRef Nexc As Single, ByRef Support As Boolean)
        ' notInUseScrd is not assigned here, so a save through this overload stores it as zero.
        Dim newvalue As TvarsnittBufferValue
        newvalue.Node = node
        newvalue.scrd = scrd
        newvalue.hok = hok
        newvalue.huk = huk
        newvalue.bw = bw
        newvalue.Nexc = Nexc
        newvalue.Support = Support
        save(key, newvalue)
        Return True
    End Function

    ''' <summary>
    ''' Overwrites an existing entry from the edit fields while keeping its Node and notInUseScrd;
    ''' the key must already exist or the dictionary read throws.
    ''' </summary>
    Public Sub Update(ByVal Line As Integer, ByVal Section As Integer)
        Dim keyPointer As New SectionKey
        keyPointer.Line = Line
        keyPointer.Section = Section
        Dim val As TvarsnittBufferValue = Lista(keyPointer)
        With val
            .scrd = scrd.num
            .hok = hok.num
            .huk = huk.num
            .bw = bw.num
            .Nexc = Nexc.num
            .Support = Support.Value
        End With
        ' The write back is required because val is a copy of the stored structure.
        Lista(keyPointer) = val
        m_Modifierad = True
    End Sub

    ''' <summary>
    ''' Unlike Update, this builds a new entry, so notInUseScrd resets to zero and node is taken
    ''' from the public field; a new key also updates CountList.
    ''' </summary>
    Public Sub save(ByVal Section As Integer)
        Dim keyPointer As New SectionKey
        keyPointer.Line = Line
        keyPointer.Section = Section
        Dim val As New TvarsnittBufferValue
        With val
            .Node = node
            .scrd = scrd.num
            .hok = hok.num
            .huk = huk.num
            .bw = bw.num
            .Nexc = Nexc.num
            .Support = Support.Value
        End With
        save(keyPointer, val)
        m_Modifierad = True
    End Sub

    Public Function GetScrd(ByVal Line As Integer, ByVal Section As Integer) As Single
        Dim keyPointer As New SectionKey
        keyPointer.Line = Line
        keyPointer.Section = Section
        If Lista.ContainsKey(keyPointer) Then
            Return Lista(keyPointer).scrd
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Node is stored as text and converted to Integer on return, so a non-numeric node string
    ''' makes the conversion throw.
    ''' </summary>
    Public Function GetNode(ByVal Line As Integer, ByVal Section As Integer) As Integer
        Dim keyPointer As New SectionKey
        keyPointer.Line = Line
        keyPointer.Section = Section
        If Lista.ContainsKey(keyPointer) Then
            Return Lista(keyPointer).Node
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Only a newly added key moves CountList, and it moves to that key's section even if it is
    ''' lower than the current value, so adding in ascending order keeps Count correct.
    ''' </summary>
    Private Sub save(key As SectionKey, values As TvarsnittBufferValue)
        If Lista.ContainsKey(key) Then
            Lista(key) = values
        Else
            Lista.Add(key, values)
            If CountList.ContainsKey(key.Line) Then
                CountList(key.Line) = key.Section
            Else
                CountList.Add(key.Line, key.Section)
            End If
        End If
    End Sub

    Public Sub SetIndataParam()
        If SetAndGetIndataParam Then
            Dim idx As Integer = 0
            For Each kvp As KeyValuePair(Of SectionKey, TvarsnittBufferValue) In Lista
                If kvp.Key.Line = 0 Then
                    Dim val = kvp.Value
                    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_Idx_hok, val.hok, idx + 1, 0)
                    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_Idx_huk, val.huk, idx + 1, 0)
                    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_Idx_bw, val.bw, idx + 1, 0)
                    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Idx_Nexc, val.Nexc, idx + 1, 0)
                    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBalk_Brytpunkt_Idx_xKrd, val.scrd, idx, 0)
                    If val.Support = True Then
                        cyraDex.InputParam.SetIndataParamText(enumInPar.eBalk_Brytpunkt_Idx_typ, "J", idx, 0)
                    Else
                        cyraDex.InputParam.SetIndataParamText(enumInPar.eBalk_Brytpunkt_Idx_typ, "N", idx, 0)
                    End If
                    idx += 1
                End If
            Next
        End If
    End Sub

    Public Sub GetIndataParam()
        If SetAndGetIndataParam Then
            Dim idx As Integer = 0
            ' One value is reused for every section, so Node and notInUseScrd are never set from
            ' the input and remain at their defaults.
            Dim val As New TvarsnittBufferValue
            While cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eTvarsnitt_Idx_hok, idx + 1, 0)
                val.hok = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_Idx_hok, idx + 1, 0)
                val.huk = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_Idx_huk, idx + 1, 0)
                val.bw = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_Idx_bw, idx + 1, 0)
                val.Nexc = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Idx_Nexc, idx + 1, 0)
                val.scrd = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBalk_Brytpunkt_Idx_xKrd, idx, 0)
                Dim typ As String
                typ = cyraDex.InputParam.GetIndataParamText(enumInPar.eBalk_Brytpunkt_Idx_typ, idx, 0)
                ' The flag is True only when typ is non-empty and occurs within "SJY"; anything
                ' else, including a missing value, means no support.
                val.Support = If(String.IsNullOrEmpty(typ) OrElse InStr("SJY", typ) = 0, False, True)
                Dim key As New SectionKey
                key.Line = 0
                key.Section = idx
                save(key, val)
                idx += 1
            End While
            Me.NoOfSections = idx
        End If
    End Sub

    ''' <summary>
    ''' Read-and-reset: a second call returns False until another save or Update sets the flag
    ''' again.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Dim res As Boolean = m_Modifierad
        m_Modifierad = False
        Return res
    End Function

    ''' <summary>
    ''' Counts flagged sections on all lines and reports True only when that count differs from the
    ''' previous call's, which it then stores; moving a support without changing the count reports
    ''' False.
    ''' </summary>
    Public Function ModifieradSupport() As Boolean
        Dim idx As Integer = 0
        For Each kvp As KeyValuePair(Of SectionKey, TvarsnittBufferValue) In Lista
            If kvp.Value.Support Then
                idx += 1
            End If
        Next
        If CountSupport <> idx Then
            CountSupport = idx
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Pushes the data to the input parameters only when something was modified, and clears the
    ''' modified flag either way.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Dim lModifierad As Boolean = Modifierad()
        If lModifierad Then
            SetIndataParam()
        End If
        Return lModifierad
    End Function

    ''' <summary>
    ''' Replaces sections of the current Line from a file whose first row is the header and each
    ''' later row is one section in column order. Each row passes through the edit fields and save,
    ''' so it also sets the modified flag.
    ''' </summary>
    Public Sub GetValuesFromCsvFile(ByVal szFilePath As String)
        Dim clsFileXML As New synolor.clsFileXMLBuffert
        Dim readCsvValues As New synolor.clsReadCsvValues
        Dim row As String = ""
        Dim lRow As Short

        With readCsvValues
            .Cols = 6
            .Col = 0 : .ColName = "xkrd"
            .Col = 1 : .ColName = "hok"
            .Col = 2 : .ColName = "huk"
            .Col = 3 : .ColName = "bw"
            .Col = 4 : .ColName = "nexc"
            .Col = 5 : .ColName = "upplag"
        End With

        With clsFileXML
            .FilePath = szFilePath
            .ReadFile()
            .Reset()
        End With

        lRow = -1
        While (clsFileXML.GetRow(row))
            row = RTrim(row)
            If lRow = -1 Then
                readCsvValues.Init(row)
                lRow = 0
            Else
                readCsvValues.ValuesFormCsvString(row)
                scrd.txt = readCsvValues.GetColValue(enumGeometri.ex)
                ' Heights, width and Nexc are divided by 1000 while the position is taken as is,
                ' so a hok column of 800 becomes 0.8.
                hok.txt = CStr(CDbl(readCsvValues.GetColValue(enumGeometri.ehok)) / 1000)
                huk.txt = CStr(CDbl(readCsvValues.GetColValue(enumGeometri.ehuk)) / 1000)
                bw.txt = CStr(CDbl(readCsvValues.GetColValue(enumGeometri.ebw)) / 1000)
                Nexc.txt = CStr(CDbl(readCsvValues.GetColValue(enumGeometri.enexc)) / 1000)
                Support.Value = CBool(readCsvValues.GetColValue(enumGeometri.eupplag) = "J")
                ' An Nexc that is effectively zero is replaced by half the top height negated, so
                ' hok 800 and nexc 0 give Nexc -0.4.
                If Math.Abs(Nexc.num) < 1 / 1000 Then
                    Nexc.num = -hok.num / 2
                End If
                save(lRow)
                lRow += 1
            End If
        End While
    End Sub

    ''' <summary>
    ''' Returns the largest hok or huk over every stored section of every line, or 0 when the list
    ''' is empty.
    ''' </summary>
    Public Function MaxHojd() As Single
        Dim h As Single = 0.0
        For Each kvp As KeyValuePair(Of SectionKey, TvarsnittBufferValue) In Lista
            h = Math.Max(kvp.Value.hok, Math.Max(kvp.Value.huk, h))
        Next
        Return h
    End Function

    ''' <summary>
    ''' Finds the two sections around fxkrd with Snittfx and passes their positions and their d
    ''' values, together with fxkrd, to YIntp.
    ''' </summary>
    Public Function dfx(ByRef line As Integer, ByRef fxkrd As Single) As Single
        Dim x1, x2 As Single
        Dim i1, i2 As Integer
        Snittfx(line, fxkrd, i1, x1, i2, x2)
        Return (YIntp(x1, CSng(d(line, i1)), x2, CSng(d(line, i2)), fxkrd))
    End Function

    ''' <summary>
    ''' Same as dfx but uses the h values of the bracketing sections.
    ''' </summary>
    Public Function hfx(ByRef line As Integer, ByRef fxkrd As Single) As Single
        Dim x1, x2 As Single
        Dim i1, i2 As Integer
        Snittfx(line, fxkrd, i1, x1, i2, x2)
        Return (YIntp(x1, CSng(h(line, i1)), x2, CSng(h(line, i2)), fxkrd))
    End Function

    ''' <summary>
    ''' Returns huk, not hok, and 0 for a missing section.
    ''' </summary>
    Public Function h(ByRef line As Integer, ByRef Section As Integer)
        Dim keyPointer As New SectionKey
        keyPointer.Line = line
        keyPointer.Section = Section
        If Lista.ContainsKey(keyPointer) Then
            Return Lista(keyPointer).huk
        Else
            Return 0
        End If
    End Function

    Public Function d(ByRef line As Integer, ByRef Section As Integer)
        Dim keyPointer As New SectionKey
        keyPointer.Line = line
        keyPointer.Section = Section
        If Lista.ContainsKey(keyPointer) Then
            Return Lista(keyPointer).huk - Me.chkuk
        Else
            Return 0
        End If
    End Function

    ''' <summary>
    ''' Discards the loaded position; fMatt must have room for index 8 because the full overload
    ''' writes indices 1 to 8.
    ''' </summary>
    Public Sub GetMatt(ByRef Line As Integer, ByRef Section As Integer, ByRef envelop As enumEnvelope, ByRef lTvrTyp As Integer, ByRef fMatt() As Single, ByRef fNexc As Single)
        Dim fscrd As Single
        GetMatt(Line, Section, fscrd, envelop, lTvrTyp, fMatt, fNexc)
    End Sub

    Public Sub GetMatt(ByRef Line As Integer, ByRef Section As Integer, ByRef envelop As enumEnvelope, ByRef matt As typeSectionGeometry)
        Dim fscrd As Single
        GetMatt(Line, Section, fscrd, envelop, matt)
    End Sub

    ''' <summary>
    ''' Fills matt from the array the full overload returns, where index 0 is unused and indices 1
    ''' to 8 map to the fields below in order.
    ''' </summary>
    Public Sub GetMatt(ByRef Line As Integer, ByRef Section As Integer, ByRef scrd As Single, ByRef envelop As enumEnvelope, ByRef matt As typeSectionGeometry)
        Dim lTvrTyp As Integer
        Dim fMatt(8) As Single
        Dim fNexc As Single
        GetMatt(Line, Section, scrd, envelop, lTvrTyp, fMatt, fNexc)
        matt.h = fMatt(1)
        matt.bw = fMatt(2)
        matt.bfok = fMatt(3)
        matt.tfok = fMatt(4)
        matt.tsok = fMatt(5)
        matt.bfuk = fMatt(6)
        matt.tfuk = fMatt(7)
        matt.tsuk = fMatt(8)
        matt.en = fNexc
    End Sub

    ''' <summary>
    ''' Starts from the dimensions held in Section and its default Nexc of half the height negated.
    ''' When the stored section has both heights above 0.001, the height is replaced by hok for the
    ''' min envelope and huk otherwise, and bw and the stored Nexc are used. A missing section
    ''' leaves both heights at zero, so the Section defaults stay.
    ''' </summary>
    Public Sub GetMatt(ByRef Line As Integer, ByRef Section As Integer, ByRef scrd As Single, ByRef envelop As enumEnvelope, ByRef lTvrTyp As Integer, ByRef fMatt() As Single, ByRef fNexc As Single)
        Dim fhok, fhuk, fbw, fLoadNexc As Single
        Dim bSuportjn As Boolean = False
        DataAccess(Line, Section, Nothing, scrd, fhok, fhuk, fbw, fLoadNexc, bSuportjn, "LOAD")
        GetSection(fMatt)
        lTvrTyp = TvrTyp()
        fNexc = -fMatt(1) / 2.0
        If fhok > 0.001 And fhuk > 0.001 Then
            If envelop = enumEnvelope.min Then
                fMatt(1) = fhok
            Else
                fMatt(1) = fhuk
            End If
            fMatt(2) = fbw
            fNexc = fLoadNexc
        End If
        If TvrTyp() = 10 Then                                               'T-tvaersnitt
            ' For type 10 both flange values are turned into full widths by adding them on both
            ' sides of the web, so bw 0.4 with bfok 0.3 gives 1.0.
            fMatt(3) = (fMatt(2) + 2 * fMatt(3))
            fMatt(6) = (fMatt(2) + 2 * fMatt(6))
        End If
    End Sub

    ''' <summary>
    ''' Picks the adjacent pair of sections whose positions enclose fxkrd, using a tolerance of
    ''' 0.001. A position below the tolerance uses sections 0 and 1; a position past the end falls
    ''' back to the last two sections, so callers extrapolate from them. With positions 0, 2.5 and 5
    ''' and fxkrd 3, the loop stops at i 2 and returns sections 1 and 2.
    ''' </summary>
    Private Sub Snittfx(ByRef line As Integer, ByRef fxkrd As Single, ByRef iSnitt1 As Integer, ByRef fx1 As Single, ByRef iSnitt2 As Integer, ByRef fx2 As Single)
        Dim diff As Single = 0.001

        If fxkrd < diff Then
            iSnitt1 = 0
            iSnitt2 = 1
        Else
            iSnitt1 = Count(line) - 2
            iSnitt2 = Count(line) - 1
            fx1 = GetScrd(line, 0)
            For i As Integer = 1 To Count(line) - 1
                fx2 = GetScrd(line, i)
                If fxkrd > fx1 - diff And fxkrd < fx2 + diff Then
                    iSnitt1 = i - 1
                    iSnitt2 = i
                    Exit For
                End If
                fx1 = fx2
            Next
        End If
        ' Both positions are reloaded from the chosen indices because the loop variables do not
        ' hold them when the first branch is taken or the loop ends without a match.
        fx1 = CSng(GetScrd(line, iSnitt1))
        fx2 = CSng(GetScrd(line, iSnitt2))
    End Sub

    ''' <summary>
    ''' Index 0 of fMatt is left untouched.
    ''' </summary>
    Private Sub GetSection(ByRef fMatt() As Single)
        With Section
            fMatt(1) = .h.num
            fMatt(2) = .bw.num
            fMatt(3) = .bfok.num
            fMatt(4) = .tfok.num
            fMatt(5) = .tsok.num
            fMatt(6) = .bfuk.num
            fMatt(7) = .tfuk.num
            fMatt(8) = .tsuk.num
        End With
    End Sub

    ''' <summary>
    ''' CountList holds the last section index, so the count is one more; a line with no entry
    ''' throws.
    ''' </summary>
    Public Function Count(ByVal line As Integer) As Integer
        Return (CountList(line) + 1)
    End Function
    Public Function Valid() As Boolean
        Return CountList.Count > 0
    End Function
    ''' <summary>
    ''' Returns the position of the line's last recorded section, which is the largest position when
    ''' sections were added in ascending order.
    ''' </summary>
    Public Function maxscrd(ByVal line As Integer) As Single
        Dim keyPointer As New SectionKey
        keyPointer.Line = line
        keyPointer.Section = CountList(line)
        If Lista.ContainsKey(keyPointer) Then
            Return (Lista(keyPointer).scrd)
        Else
            Return 0
        End If
    End Function

    Private Sub GetSettings()
        DoubleSectionsAtSupport = My.Settings.DoubleSectionsAtSupport
    End Sub

    ''' <summary>
    ''' Stores the shared flag in application settings so the next constructed instance loads it
    ''' through GetSettings.
    ''' </summary>
    Private Sub SetSettings()
        My.Settings.DoubleSectionsAtSupport = DoubleSectionsAtSupport
        My.Settings.Save()
    End Sub

End Class
