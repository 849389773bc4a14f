''' <summary>
''' Caches fatigue shear results for each line and section: concrete stress range, fcdwfat, teta,
''' stirrup stress range and required area. It uses the same pattern as the bending buffer, but the
''' key has no curve field. DataAccess with "LOAD" or "SAVE" passes the work to load or save, and
''' Aswfatmaxmm2 scans all stored entries.
''' </summary>
Public Class clsFatShearBuffer
    Protected Structure FatShearKey
        Public Line As Integer
        Public Section As Integer
    End Structure
    Protected Structure FatShearBufferValue
        Public Sigmacmin As Single
        Public Sigmacmax As Single
        Public fcdwfat As Single
        Public teta As Single
        Public Sigmaswmin As Single
        Public Sigmaswmax As Single
        Public Aswfat As Single
    End Structure
    Private buffer As New Dictionary(Of FatShearKey, FatShearBufferValue)
    ''' <summary>
    ''' The exact, case-sensitive command text chooses the operation. Any other command returns
    ''' False and leaves both the buffer and the ByRef arguments unchanged.
    ''' </summary>
    Public Function DataAccess(ByRef Line As Integer, ByRef Section As Integer, ByRef Sigmacmin As Single, ByRef Sigmacmax As Single, ByRef fcdwfat As Single, ByRef teta As Single, ByRef Sigmaswmin As Single, ByRef Sigmaswmax As Single, ByRef Aswfat As Single, ByRef COMND As String)
        Dim key As New FatShearKey
        key.Line = Line
        key.Section = Section

        If COMND = "LOAD" Then
            Return load(key, Sigmacmin, Sigmacmax, fcdwfat, teta, Sigmaswmin, Sigmaswmax, Aswfat)
        ElseIf COMND = "SAVE" Then
            Return save(key, Sigmacmin, Sigmacmax, fcdwfat, teta, Sigmaswmin, Sigmaswmax, Aswfat)
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' A missing key returns False with the caller's values left as they were.
    ''' </summary>
    Private Function load(key As FatShearKey, ByRef Sigmacmin As Single, ByRef Sigmacmax As Single, ByRef fcdwfat As Single, ByRef teta As Single, ByRef Sigmaswmin As Single, ByRef Sigmaswmax As Single, ByRef Aswfat As Single)
        If buffer.ContainsKey(key) Then
            Dim value As FatShearBufferValue
            value = buffer(key)
            Sigmacmin = value.Sigmacmin
            Sigmacmax = value.Sigmacmax
            fcdwfat = value.fcdwfat
            teta = value.teta
            Sigmaswmin = value.Sigmaswmin
            Sigmaswmax = value.Sigmaswmax
            Aswfat = value.Aswfat
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Inserts a new entry or replaces the one stored under the same line and section, then returns
    ''' True.
    ''' </summary>
    Private Function save(key As FatShearKey, ByRef Sigmacmin As Single, ByRef Sigmacmax As Single, ByRef fcdwfat As Single, ByRef teta As Single, ByRef Sigmaswmin As Single, ByRef Sigmaswmax As Single, ByRef Aswfat As Single)
        Dim value As FatShearBufferValue
        value.Sigmacmin = Sigmacmin
        value.Sigmacmax = Sigmacmax
        value.fcdwfat = fcdwfat
        value.teta = teta
        value.Sigmaswmin = Sigmaswmin
        value.Sigmaswmax = Sigmaswmax
        value.Aswfat = Aswfat
        If buffer.ContainsKey(key) Then
            buffer(key) = value
        Else
            buffer.Add(key, value)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Largest Aswfat over every entry, multiplied by 1e6 to turn square metres into square
    ''' millimetres, so 0.00045 becomes 450. An empty buffer returns 0.
    ''' </summary>
    Public Function Aswfatmaxmm2() As Single
        Dim retval As Single = 0
        For Each value In buffer.Values
            retval = Math.Max(retval, value.Aswfat)
        Next
        Return retval * 1000000.0
    End Function
    Public Sub New()
    End Sub
End Class
