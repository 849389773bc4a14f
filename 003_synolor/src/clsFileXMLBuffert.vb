''' <summary>
''' Keeps a whole text file in one string buffer and reads or writes it either as UTF-8 or as one
''' byte per character, with a small table for Swedish letters. It also treats the buffer as a
''' line-based XML format whose element paths are ids joined with underscores. Writing begins with
''' SetFirstTag. Each SetItem then closes and opens only the levels that differ from the previous id
''' in m_szIdOld, and SetFinalTag closes the rest. Reading moves a cursor m_iPos toward m_iEof, with
''' GetValue taking one element per line and using a stack of open tags to rebuild the underscore
''' path. LasXmlFil and SkrivXmlFil map those paths to a two-dimensional value table, where "rad##"
''' in an id stands for a two-digit row number.
''' </summary>
Public Class clsFileXMLBuffert

    ''' <summary>
    ''' Chooses the read and write path in ReadFile and WriteFile; it is stored as Object but
    ''' exposed as enumEncoding, and the constructor sets it to UTF-8.
    ''' </summary>
    Private m_eEncoding As Object
    Private FileBuffert As String
    Private m_filePath As String = Nothing
    ''' <summary>
    ''' 1-based character position of the read cursor; 0 means before the first character.
    ''' </summary>
    Private m_iPos As Long 'Länge på texten.
    ''' <summary>
    ''' Buffer length taken by Reset, the read routines and SetFinalTag; AdRow, AdText and the text
    ''' setter do not update it, so call Reset before reading back text added that way.
    ''' </summary>
    Private m_iEof As Long
    ''' <summary>
    ''' Last id written by SetItem; Level and SetEndTag compare the next id against it to decide
    ''' which tags to close.
    ''' </summary>
    Private m_szIdOld As String
    ''' <summary>
    ''' Open-tag stack for GetValue with slots 0 to 40; m_StackPek counts filled slots, and nesting
    ''' deeper than that throws an index error.
    ''' </summary>
    Private m_szStack(40) As String
    Private m_StackPek As Short

    Public Sub New()
        Dim sz As String = Nothing
        Reset() 'Skickar tillbaka pekaren till början av textsträng i buffert
        m_iEof = 0
        FileBuffert = Nothing
        m_eEncoding = enumEncoding.eUTF8
    End Sub

    Public Sub Reset()
        m_StackPek = 0
        m_iPos = 0
        m_szIdOld = Nothing
        m_iEof = Len(FileBuffert)
    End Sub

    ''' <summary>
    ''' Unlike Reset, this empties the buffer but leaves m_iEof at its old value until the next
    ''' Reset or read.
    ''' </summary>
    Public Sub Clear()
        m_StackPek = 0
        m_iPos = 0
        m_szIdOld = Nothing
        FileBuffert = Nothing
    End Sub

    Public Property eEncoding() As enumEncoding
        Get
            Return m_eEncoding
        End Get
        Set(ByVal Value As enumEncoding)
            m_eEncoding = Value
        End Set
    End Property

    Public Property FilePath() As String
        Get
            Return m_filePath
        End Get
        Set(ByVal Value As String)
            m_filePath = Value
        End Set
    End Property

    ''' <summary>
    ''' Counts CRLF pairs, so "a\r\nb\r\n" gives 2 and a last line without CRLF is not counted; more
    ''' than 32767 lines overflows the Short result.
    ''' </summary>
    Public Function Antalrader() As Short
        Dim i, iAntal As Integer
        iAntal = 0
        For i = 1 To Len(FileBuffert)
            If Mid(FileBuffert, i, 2) = vbNewLine Then iAntal = iAntal + 1
        Next
        Return iAntal
    End Function

    Public Function FileExists() As Boolean
        Return My.Computer.FileSystem.FileExists(m_filePath)
    End Function

    ''' <summary>
    ''' An encoding value other than the two handled returns False and leaves the buffer unchanged.
    ''' </summary>
    Public Function ReadFile() As Boolean
        Select Case m_eEncoding
            Case enumEncoding.eASCII
                Return ReadFileAscii()
            Case enumEncoding.eUTF8
                Return ReadFileUTF8()
            Case Else
                Return False
        End Select
    End Function

    Private Function ReadFileUTF8() As Boolean
        'läser fil till buffert
        Dim sDat As String
        FileBuffert = Nothing
        m_iEof = 0
        Try
            FileBuffert = My.Computer.FileSystem.ReadAllText(m_filePath)
            m_iEof = Len(FileBuffert)
            Return True
        Catch ex As Exception
            sDat = "ReadFileUTF8" & vbCrLf & ex.Source & vbCrLf & ex.Message
            MsgBox(sDat, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Function ReadFileAscii() As Boolean
        'läser fil till buffert
        Dim sDat As String
        FileBuffert = Nothing
        m_iEof = 0
        Try
            Dim bytes() As Byte = My.Computer.FileSystem.ReadAllBytes(m_filePath)
            ' Each byte becomes one character, so the buffer length equals the byte count; the six
            ' listed bytes become the Swedish letters shown, and Chr maps all other bytes through
            ' the system code page.
            For i = 0 To bytes.Length - 1
                Select Case bytes(i)
                    Case 229
                        FileBuffert &= "å"
                    Case 228
                        FileBuffert &= "ä"
                    Case 246
                        FileBuffert &= "ö"
                    Case 197
                        FileBuffert &= "Å"
                    Case 196
                        FileBuffert &= "Ä"
                    Case 214
                        FileBuffert &= "Ö"
                    Case Else
                        FileBuffert &= Chr(bytes(i))
                End Select
            Next
            m_iEof = Len(FileBuffert)
            Return True
        Catch ex As Exception
            sDat = "ReadFileAscii" & vbCrLf & ex.Source & vbCrLf & ex.Message
            MsgBox(sDat, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Public Function WriteFile() As Boolean
        Select Case m_eEncoding
            Case enumEncoding.eASCII
                Return WriteFileAscii()
            Case enumEncoding.eUTF8
                Return WriteFileUTF8()
            Case Else
                Return False
        End Select
    End Function

    Private Function WriteFileUTF8() As Boolean
        Try
            ' False means no byte order mark is written; WriteAllText with append False replaces
            ' the file.
            Dim enc As New System.Text.UTF8Encoding(False)
            My.Computer.FileSystem.WriteAllText(m_filePath, FileBuffert, False, enc)
            Return True
        Catch ex As Exception
            Dim sz As String = "WriteFileUTF8" & vbCrLf & ex.Source & vbCrLf & ex.Message
            MsgBox(sz, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function

    Private Function WriteFileAscii() As Boolean
        Try
            ' One byte per character, the inverse of ReadFileAscii; a Nothing buffer throws on
            ' Length, and a character whose Asc code does not fit in a byte throws, and both are
            ' reported in the catch.
            Dim bytes(FileBuffert.Length - 1) As Byte
            Dim intI As Integer
            Dim s As String
            For intI = 1 To FileBuffert.Length
                s = Mid(FileBuffert, intI, 1)
                Select Case s
                    Case "å"
                        bytes(intI - 1) = 229
                    Case "ä"
                        bytes(intI - 1) = 228
                    Case "ö"
                        bytes(intI - 1) = 246
                    Case "Å"
                        bytes(intI - 1) = 197
                    Case "Ä"
                        bytes(intI - 1) = 196
                    Case "Ö"
                        bytes(intI - 1) = 214
                    Case Else
                        bytes(intI - 1) = Asc(Mid(FileBuffert, intI, 1))
                End Select
            Next
            My.Computer.FileSystem.WriteAllBytes(m_filePath, bytes, False)
            Return True
        Catch ex As Exception
            Dim sz As String = "WriteFileAscii" & vbCrLf & ex.Source & vbCrLf & ex.Message
            MsgBox(sz, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    Public Function appendFile() As Boolean
        Try
            ' Ignores m_eEncoding: Encoding.ASCII turns every character above 127, including å, ä
            ' and ö, into "?", and append True adds the bytes to the end of the file.
            Dim bytes() As Byte = System.Text.Encoding.ASCII.GetBytes(FileBuffert)
            My.Computer.FileSystem.WriteAllBytes(m_filePath, bytes, True)
            Return True
        Catch ex As Exception
            Dim sz As String = "appendFile" & vbCrLf & ex.Source & vbCrLf & ex.Message
            MsgBox(sz, MsgBoxStyle.Critical)
            Return False
        End Try
    End Function
    Public Function eof() As Boolean
        Return (m_iPos >= m_iEof)
    End Function

    Public Sub AdRow(ByVal sz As String)
        FileBuffert &= sz & vbCrLf
    End Sub

    Public Sub AdText(ByVal sz As String)
        FileBuffert &= sz
    End Sub

    ''' <summary>
    ''' Returns the text before the next CR and steps past the LF that follows. For "ab\r\ncd\r\n"
    ''' from position 0 it returns "ab" and leaves m_iPos on 4, so the next call starts at "cd". A
    ''' blank or space-only line returns False even though the cursor has moved.
    ''' </summary>
    Public Function GetRow(ByRef sz As String) As Boolean
        Dim iPosBeg As Long = m_iPos + 1
        sz = Nothing
        Do
            m_iPos += 1
            If eof() Then
                Return False
            Else

                If Mid(FileBuffert, m_iPos, 1) = vbCr Then
                    sz = Mid(FileBuffert, iPosBeg, m_iPos - iPosBeg)
                    m_iPos += 1
                    If Len(RTrim(sz)) > 0 Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            End If

        Loop

    End Function

    ''' <summary>
    ''' Reads one line. "&lt;namn&gt;X&lt;/namn&gt;" returns id and value with True, "&lt;kund&gt;"
    ''' alone pushes its id, and "&lt;/kund&gt;" alone pops. The returned id is then prefixed with
    ''' the stack entries from index 1, which skips the root. With the stack ["Indata","kund"],
    ''' "&lt;namn&gt;X&lt;/namn&gt;" gives "kund_namn" and "X".
    ''' </summary>
    Public Function GetValue(ByRef szId As String, ByRef szValue As String) As Boolean
        Dim bRet As Boolean = False
        Dim iPosId As Integer
        Dim bbIdBeg As Boolean = True
        Dim bbIdEnd As Boolean = False
        Dim iPosValue As Integer = 0
        Dim sz As String = Nothing
        Dim i As Integer

        Do While Not eof()
            m_iPos += 1
            If Mid(FileBuffert, m_iPos, 2) = "</" Then

                If iPosValue <> 0 Then
                    szValue = Mid(FileBuffert, iPosValue, m_iPos - iPosValue)
                    bRet = True
                Else
                    bbIdEnd = True
                    iPosId = m_iPos + 2
                End If
            ElseIf Mid(FileBuffert, m_iPos, 1) = "<" Then
                iPosId = m_iPos + 1
            ElseIf Mid(FileBuffert, m_iPos, 1) = ">" Then
                If bbIdBeg Then
                    szId = Mid(FileBuffert, iPosId, m_iPos - iPosId)
                    ' Underscores inside a tag name are removed so they cannot be mistaken for the
                    ' path separator.
                    szId = Replace(szId, "_", "")
                    iPosValue = m_iPos + 1
                    bbIdBeg = False
                End If
            ElseIf Mid(FileBuffert, m_iPos, 2) = vbNewLine Then
                m_iPos += 1
                Exit Do
            End If
        Loop

        ' Handle stack
        If Not bRet Then
            If bbIdEnd Then
                m_StackPek -= 1
            Else
                m_szStack(m_StackPek) = szId
                m_StackPek += 1
            End If
        End If

        sz = Nothing
        For i = 1 To m_StackPek - 1
            sz &= m_szStack(i) & "_"
        Next
        szId = sz & szId

        Return bRet
    End Function

    ''' <summary>
    ''' Writes one complete element line; the value is written as given.
    ''' </summary>
    Private Sub Setrad(ByVal szId As String, ByVal szValue As String)
        FileBuffert &= "<" & szId & ">" & szValue & "</" & szId & ">" & vbNewLine
    End Sub

    ''' <summary>
    ''' Opens each underscore-terminated segment at level FromLevel or deeper; the last segment is
    ''' left for Setrad. For "kund_adr_gata" with FromLevel 1 it writes only "&lt;adr&gt;".
    ''' </summary>
    Private Sub SetBegTag(ByVal FromLevel As Short, ByVal szId As String)
        Dim i, iLevel As Short
        Dim iBeg As Short
        iBeg = 1
        iLevel = 0
        For i = 1 To Len(szId)
            If Mid(szId, i, 1) = "_" Then
                If iLevel >= FromLevel Then
                    FileBuffert &= "<" & Mid(szId, iBeg, i - iBeg) & ">" & vbNewLine
                End If
                iLevel += 1
                iBeg = i + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Closes the prefix segments of szId from the innermost outward, for levels above FromLevel.
    ''' For "kund_adr_gata", FromLevel 1 writes "&lt;/adr&gt;" and FromLevel 0 also writes
    ''' "&lt;/kund&gt;". An id with no underscore, or Nothing, closes nothing.
    ''' </summary>
    Private Sub SetEndTag(ByVal FromLevel As Short, ByVal szId As String)
        Dim i, iLevel As Short
        Dim iEnd As Short
        Dim iBeg, iLen As Short
        iLevel = 0
        iBeg = 0
        For i = 1 To Len(szId)
            If Mid(szId, i, 1) = "_" Then
                iLevel += 1
                iBeg = i
            End If
        Next
        iEnd = iBeg - 1
        For i = iBeg - 1 To 1 Step -1
            If Mid(szId, i, 1) = "_" Or i = 1 Then
                If iLevel > FromLevel Then
                    If i = 1 Then
                        iBeg = 1
                        iLen = iEnd
                    Else
                        iBeg = i + 1
                        iLen = iEnd - i
                    End If
                    FileBuffert &= "</" & Mid(szId, iBeg, iLen) & ">" & vbNewLine
                End If
                iLevel -= 1
                iEnd = i - 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Closes every level of the last id and then the root, and sets m_iEof so the built buffer can
    ''' be read without Reset.
    ''' </summary>
    Public Sub SetFinalTag(Optional ByVal sz As String = "Indata")
        SetEndTag(0, m_szIdOld)
        FileBuffert &= "</" & sz & ">" & vbNewLine
        m_iEof = Len(FileBuffert)
    End Sub

    ''' <summary>
    ''' Replaces the whole buffer with the root tag and clears m_szIdOld so the first SetItem closes
    ''' nothing.
    ''' </summary>
    Public Sub SetFirstTag(Optional ByVal sz As String = "Indata")
        FileBuffert = "<" & sz & ">" & vbNewLine
        m_szIdOld = Nothing
    End Sub

    ''' <summary>
    ''' Counts underscores in the shared prefix of szId and m_szIdOld. Old "kund_adr_gata" and new
    ''' "kund_adr_nr" give 2, so no tags change. New "kund_tel_nr" gives 1, so "&lt;/adr&gt;" is
    ''' closed and "&lt;tel&gt;" opened.
    ''' </summary>
    Private Function Level(ByVal szId As String) As Short
        Dim i As Short
        Level = 0
        For i = 1 To Len(szId)
            If Mid(szId, i, 1) <> Mid(m_szIdOld, i, 1) Then
                Exit For
            End If
            If Mid(szId, i, 1) = "_" Then
                Level += 1
            End If
        Next
    End Function

    Public Function SetItem(ByVal szId As String, ByVal szValue As String) As Boolean
        Dim iLevel As Short
        Dim i As Short
        Dim iLvLast As Short
        iLevel = Level(szId)
        SetEndTag(iLevel, m_szIdOld)
        SetBegTag(iLevel, szId)
        iLvLast = Len(szId)
        ' Finds the last underscore and writes the leaf element; an id without an underscore
        ' writes no element line.
        For i = iLvLast To 1 Step -1
            If Mid(szId, i, 1) = "_" Then
                Setrad(Mid(szId, i + 1, iLvLast - i + 1), szValue)
                Exit For
            End If
        Next
        m_szIdOld = szId
        Return True
    End Function

    Public Sub OpenUrl(ByVal oInet As Object, ByVal strUrl As String)
        ' Late-bound call: the object passed must have an OpenUrl method that returns the text.
        FileBuffert = oInet.OpenUrl(strUrl)
    End Sub

    Public Sub RensaGulaSidorna()
        Dim i As Integer
        Dim s As String = Nothing
        Dim j As Integer
        s = Nothing
        i = 1
        Do
            ' First pass collects the text after each "><B>" or "&nbsp" up to the next "<", one
            ' entry per line, so "&nbsp;Foo<" collects ";Foo".
            If Mid(FileBuffert, i, 4) = "><B>" Then
                i = i + 4
                j = i
                Do : i = i + 1
                Loop Until Mid(FileBuffert, i, 1) = "<"
                s = s & Mid(FileBuffert, j, i - j) & vbNewLine
            ElseIf Mid(FileBuffert, i, 5) = "&nbsp" Then
                i = i + 5
                j = i
                Do : i = i + 1
                Loop Until Mid(FileBuffert, i, 1) = "<"
                s = s & Mid(FileBuffert, j, i - j) & vbNewLine
            End If
            i = i + 1
        Loop Until i >= Len(FileBuffert)
        FileBuffert = Nothing
        i = 1
        Do
            ' Second pass drops lines that start with "&nbsp", together with their CRLF, removes
            ' semicolons and turns tabs into spaces, so ";Foo" becomes "Foo".
            If Mid(s, i, 11) = "&nbsp;&nbsp" Then
                Do : i = i + 1
                Loop Until Mid(s, i, 2) = vbNewLine
                i = i + 1

            ElseIf Mid(s, i, 5) = "&nbsp" Then
                Do : i = i + 1
                Loop Until Mid(s, i, 2) = vbNewLine
                i = i + 1
            ElseIf Mid(s, i, 1) = ";" Then
            ElseIf Mid(s, i, 1) = vbTab Then
                FileBuffert &= " "
            Else
                FileBuffert &= Mid(s, i, 1)
            End If
            i = i + 1
        Loop Until i >= Len(s)
    End Sub

    Public Sub Trimma()
        Dim ilStart, ilSlut, ilpos1, ilpos2, ilLetter, ilLen As Integer
        Dim s As String = Nothing
        Dim sr As String = Nothing
        sr = Nothing
        ilpos1 = 0
        ' Rebuilds the buffer line by line. Leading characters with codes up to 15 are skipped,
        ' and each line is trimmed of spaces and kept only if longer than one character. Text
        ' after the last CRLF is dropped. " ab \r\n\r\nx\r\n" becomes "ab\r\n".
        ilLetter = Len(FileBuffert)
        Do
            Do
                ilpos1 = ilpos1 + 1
                If ilpos1 > ilLetter Then Exit Do
            Loop Until Asc(Mid(FileBuffert, ilpos1, 1)) > 15
            ilStart = ilpos1
            Do
                ilpos1 = ilpos1 + 1
                If ilpos1 > ilLetter Then Exit Do
            Loop Until Mid(FileBuffert, ilpos1, 2) = vbNewLine
            If ilpos1 > ilLetter Then Exit Do
            ilSlut = ilpos1
            ilLen = ilSlut - ilStart
            If ilLen > 1 Then
                s = Mid(FileBuffert, ilStart, ilLen)
                s = LTrim(RTrim(s))
                If Len(s) > 1 Then sr &= s & vbNewLine
            End If
        Loop Until ilpos1 >= ilLetter
        FileBuffert = sr
    End Sub

    Public Sub TrimHeader()
        Dim ilpos1, ilLetter As Integer
        ' Removes everything up to and including the first CRLF, so "head\r\nbody" becomes "body";
        ' a buffer without CRLF stays unchanged.
        ilpos1 = 1
        Do
            If Mid(FileBuffert, ilpos1, 2) = vbNewLine Then
                ilpos1 += 2
                FileBuffert = Mid(FileBuffert, ilpos1, Len(FileBuffert) - ilpos1 + 1)
                Exit Do
            End If
            ilpos1 += 1
        Loop Until ilpos1 >= Len(FileBuffert)
    End Sub

    Public Property text() As String
        Get
            Return FileBuffert
        End Get
        Set(ByVal Value As String)
            ' Does not update m_iEof; call Reset before reading the new text.
            FileBuffert = Value
        End Set
    End Property

    Public Sub SattIhoprader(ByVal Antalrader As Short, ByVal Skiljetecken As String)
        ' Ta bort radslut tecken alla n:te rad och lägg till skiljetecken
        Dim s As String = Nothing
        Dim i, iPos1 As Integer
        Dim iRader As Integer = 0
        i = 1
        iPos1 = i
        ' Replaces each CRLF with the separator and starts a new line after every Antalrader
        ' lines. "a\r\nb\r\nc\r\nd\r\n" with 2 and ";" gives "a;b;\r\nc;d;\r\n", and text after
        ' the final CRLF is dropped.
        Do
            If Mid(FileBuffert, i, 2) = vbNewLine Then
                s &= Mid(FileBuffert, iPos1, i - iPos1) & Skiljetecken
                i = i + 1
                iPos1 = i + 1
                iRader += 1
                If iRader = Antalrader Then
                    s &= vbNewLine
                    iRader = 0
                End If
            End If
            i = i + 1
        Loop Until i >= Len(FileBuffert)
        FileBuffert = s
    End Sub

    Public Sub LasXmlFil(ByRef szIdDef() As String, ByVal iAntalId As Short, ByRef szVarde(,) As String)
        Dim szId As String = Nothing
        Dim szIdOld As String = Nothing
        Dim sz As String = Nothing
        Dim iPos, iRad As Short

        ReadFile()
        Reset()

        iRad = 0
        Do While eof() = False
            If GetValue(szId, sz) Then
                ' The two characters after "_rad" are the row number and are replaced by "##" to
                ' match the definitions. "lista_rad03_namn" gives row 3 and id "lista_rad##_namn".
                iPos = InStr(szId, "_rad")
                If iPos <> 0 Then
                    iPos = iPos + 4
                    iRad = Mid(szId, iPos, 2)
                    szId = Left(szId, iPos - 1) & "##" & Right(szId, Len(szId) - (iPos + 1))
                Else
                    ' Without a row marker, the same id repeated on consecutive elements means the
                    ' next row, and a new id restarts at row 0.
                    If szId = szIdOld Then
                        iRad = iRad + 1
                    Else
                        iRad = 0
                    End If
                End If
                szIdOld = szId
                ' The column is the index of the matching definition; ids with no definition are
                ' skipped.
                For i = 0 To iAntalId - 1
                    If szIdDef(i) = szId Then
                        szVarde(iRad, i) = sz
                        Exit For
                    End If
                Next i
            End If
        Loop
    End Sub

    Public Sub SkrivXmlFil(ByRef szIdDef() As String,
                           ByVal iAntalId As Short,
                           ByRef szVarde(,) As String,
                           ByVal iAntalrader As Short,
                           ByVal iNumberOfCols As Short)
        Dim szId As String = Nothing
        SetFirstTag()
        ' Rows are the outer loop, so an id without "rad##" is written once per row, and LasXmlFil
        ' reads those repeats back as rows.
        For i = 0 To iAntalrader - 1
            For j = 0 To iAntalId - 1
                If InStr(szIdDef(j), "rad##") Then
                    ' Row 3 becomes "rad03", the two-digit form that LasXmlFil reads back.
                    szId = "rad" & i.ToString("00")
                    szId = Replace(szIdDef(j), "rad##", szId)
                    Me.SetItem(szId, szVarde(i, j))
                Else
                    Me.SetItem(szIdDef(j), szVarde(i, j))
                End If
            Next
        Next
        SetFinalTag()
        ' Writes with the current eEncoding to FilePath, replacing any existing file.
        WriteFile()
    End Sub
End Class
