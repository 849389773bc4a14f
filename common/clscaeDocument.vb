''' <summary>
''' The report document, cyraDex.Doc: the program's report written as pages of fixed-width text
''' lines, RaderPerSida lines to a page. The print preview (synolorPrintPreviewDialog) clears it,
''' lets the model write its report into it and prints the pages.
''' A line that ends in "@" is a heading: it is printed without the "@" in bold and underlined
''' across the page ("@" alone gives a rule). AddRub gives the larger main heading.
''' </summary>
Public Class clscaeDocument

    ''' <summary>Lines on a printed page of text.</summary>
    Public Const RaderPerSida As Integer = 64

    Public Enum enumRadTyp
        eText
        eRubrik
    End Enum

    Public Class clsRad
        Public Text As String
        Public Typ As enumRadTyp
        Public Sub New(ByVal sText As String, ByVal eTyp As enumRadTyp)
            Text = sText
            Typ = eTyp
        End Sub
    End Class

    Private m_Sidor As New List(Of List(Of clsRad))
    ' The page of the last heading printed by PrintHeading; -1 when the table's heading is still
    ' to come (BeginTable).
    Private m_RubrikSida As Integer = -1
    Private m_TabellRader As Integer

    Public Sub New()
        Dispose()
    End Sub

    ''' <summary>Empties the document: one empty page.</summary>
    Public Sub Dispose()
        m_Sidor.Clear()
        m_Sidor.Add(New List(Of clsRad))
        m_RubrikSida = -1
    End Sub

#Region "Sidor"
    ''' <summary>Number of pages written (an empty last page not counted).</summary>
    Public ReadOnly Property AntalSidor() As Integer
        Get
            If AktuellSida.Count = 0 Then Return m_Sidor.Count - 1
            Return m_Sidor.Count
        End Get
    End Property

    ''' <summary>The lines of page iSida (1-based).</summary>
    Public ReadOnly Property Sida(ByVal iSida As Integer) As List(Of clsRad)
        Get
            Return m_Sidor(iSida - 1)
        End Get
    End Property

    Private ReadOnly Property AktuellSida() As List(Of clsRad)
        Get
            Return m_Sidor(m_Sidor.Count - 1)
        End Get
    End Property

    ''' <summary>Lines still free on the current page.</summary>
    Private ReadOnly Property RaderKvar() As Integer
        Get
            Return RaderPerSida - AktuellSida.Count
        End Get
    End Property

    ''' <summary>Starts a new page unless the current one is still empty.</summary>
    Public Sub MakeNewPage()
        If AktuellSida.Count > 0 Then m_Sidor.Add(New List(Of clsRad))
    End Sub

    ''' <summary>
    ''' Starts a new page when fewer than nRader lines are left on the current one. True when it
    ''' did.
    ''' </summary>
    Public Function NewPage(ByVal nRader As Integer) As Boolean
        If RaderKvar() < nRader AndAlso AktuellSida.Count > 0 Then
            MakeNewPage()
            Return True
        End If
        Return False
    End Function

    Private Sub AddRad(ByVal sText As String, ByVal eTyp As enumRadTyp)
        If RaderKvar() <= 0 Then MakeNewPage()
        AktuellSida.Add(New clsRad(If(sText, ""), eTyp))
    End Sub
#End Region

#Region "Text"
    ''' <summary>Adds one line of text; a line ending in "@" is a heading.</summary>
    Public Sub AddText(ByVal sText As String)
        AddRad(sText, enumRadTyp.eText)
    End Sub

    ''' <summary>Adds a main heading line.</summary>
    Public Sub AddRub(ByVal sText As String)
        AddRad(If(sText, "").TrimEnd("@"c), enumRadTyp.eRubrik)
    End Sub

    ''' <summary>Adds nRader empty lines; none at the top of a page.</summary>
    Public Sub AddRows(ByVal nRader As Integer)
        For i As Integer = 1 To nRader
            If AktuellSida.Count = 0 Then Exit Sub
            AddRad("", enumRadTyp.eText)
        Next
    End Sub

    ''' <summary>
    ''' Writes one line from Fortran-style format codes: "A" a text, "Fw.d" a number right-aligned
    ''' in w columns with d decimals, "Iw" a whole number in w columns, "Tn" moves to column n
    ''' (1-based) and "nX" skips n columns. Each A, F and I takes the next value; T and X take none.
    ''' A field is written over what the line already holds there, so "A", "T54", "F5.2" puts
    ''' the number over the "--.--" of the text from column 54 and keeps the unit after it.
    ''' </summary>
    Public Sub AddWrite(ByVal formats() As String, ByVal ParamArray values() As Object)
        AddText(FormatRad(formats, values))
    End Sub

    Private Function FormatRad(ByVal formats() As String, ByVal values() As Object) As String
        Dim rad As New System.Text.StringBuilder
        Dim pos As Integer = 0
        Dim iValue As Integer = 0
        For Each sFormat As String In formats
            Dim f As String = sFormat.Trim().ToUpperInvariant()
            Dim falt As String = Nothing
            If f.StartsWith("T") Then
                pos = CInt(f.Substring(1)) - 1
            ElseIf f.EndsWith("X") Then
                pos += CInt(f.Substring(0, f.Length - 1))
            Else
                If iValue > values.Length - 1 Then Exit For
                Dim value As Object = values(iValue)
                iValue += 1
                Select Case f.Substring(0, 1)
                    Case "A"
                        falt = CStr(value)
                    Case "F"
                        Dim wd() As String = f.Substring(1).Split("."c)
                        falt = Format_Flyttal(CDbl(value), CInt(wd(0)), CInt(wd(1)))
                    Case "I"
                        falt = Format_Heltal(CDbl(value), CInt(f.Substring(1)))
                End Select
            End If
            If falt IsNot Nothing Then
                If rad.Length < pos + falt.Length Then rad.Append(" "c, pos + falt.Length - rad.Length)
                For i As Integer = 0 To falt.Length - 1
                    rad(pos + i) = falt(i)
                Next
                pos += falt.Length
            End If
        Next
        Return rad.ToString()
    End Function

    ''' <summary>fTal with iDec decimals, right-aligned in iBredd columns (wider if it needs more).</summary>
    Public Function Format_Flyttal(ByVal fTal As Double, ByVal iBredd As Integer, ByVal iDec As Integer) As String
        Return fTal.ToString("F" & iDec.ToString()).PadLeft(iBredd)
    End Function

    ''' <summary>lTal rounded to a whole number, right-aligned in iBredd columns.</summary>
    Public Function Format_Heltal(ByVal lTal As Double, ByVal iBredd As Integer) As String
        Return lTal.ToString("F0").PadLeft(iBredd)
    End Function

    ''' <summary>
    ''' szRad with sText written over it from column iFran (1-based) up to column iTill at most;
    ''' szRad is padded with blanks to reach iTill.
    ''' </summary>
    Public Function InsertText(ByVal szRad As String, ByVal iFran As Integer, ByVal iTill As Integer, ByVal sText As String) As String
        Dim s As String = If(szRad, "").PadRight(iTill)
        Mid(s, iFran, iTill - iFran + 1) = sText
        Return s
    End Function
#End Region

#Region "Tabell"
    ''' <summary>
    ''' Starts a table: its heading (written when PrintHeading returns True) and first lines,
    ''' nRader in all, start on a new page when they do not fit on this one.
    ''' </summary>
    Public Sub BeginTable(ByVal nRader As Integer)
        m_TabellRader = nRader
        m_RubrikSida = -1
    End Sub

    ''' <summary>
    ''' Asked before each row (nRader lines) of a table: True when the table heading must be
    ''' written first, that is at the first row and again at the first row on each new page.
    ''' </summary>
    Public Function PrintHeading(ByVal nRader As Integer) As Boolean
        If m_RubrikSida = -1 Then
            NewPage(Math.Max(m_TabellRader, nRader))
        Else
            NewPage(nRader)
        End If
        If m_RubrikSida <> m_Sidor.Count Then
            m_RubrikSida = m_Sidor.Count
            Return True
        End If
        Return False
    End Function

    ''' <summary>Ends the table.</summary>
    Public Sub EndTable()
        m_RubrikSida = -1
    End Sub
#End Region

End Class
