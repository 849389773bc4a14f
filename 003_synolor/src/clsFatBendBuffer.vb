''' <summary>
''' Caches fatigue bending stresses, top (ok) and bottom (uk), for each combination of line, section
''' and curve, so they can be saved once and later read back or scanned for a maximum. Callers go
''' through DataAccess with COMND "LOAD" or "SAVE", which passes the work to load or Save. The key
''' is a structure, so two keys match when all three of their fields are equal.
''' </summary>
Public Class clsFatBendBuffer
    Protected Structure FatBendKey
        Public Line As Integer
        Public Section As Integer
        Public Curve As enumFatBendBuffer
    End Structure
    Protected Structure FatBendBufferValue
        Public Sigma_ok_1 As Single
        Public Sigma_ok_2 As Single
        Public Sigma_ok_res As Single
        Public Sigma_uk_1 As Single
        Public Sigma_uk_2 As Single
        Public Sigma_uk_res As Single
    End Structure
    Private buffer As New Dictionary(Of FatBendKey, FatBendBufferValue)
    ''' <summary>
    ''' Declared without a return type, so it returns a boxed Boolean as Object. The command
    ''' comparison is exact and case-sensitive, and any other text returns False without touching
    ''' the buffer. The stress arguments are outputs for LOAD and inputs for SAVE.
    ''' </summary>
    Public Function DataAccess(ByRef Line As Integer, ByRef Section As Integer, ByRef Curve As enumFatBendBuffer, ByRef Sigma_ok_1 As Single, ByRef Sigma_ok_2 As Single, ByRef Sigma_ok_res As Single, ByRef Sigma_uk_1 As Single, ByRef Sigma_uk_2 As Single, ByRef Sigma_uk_res As Single, ByRef COMND As String)
        Dim key As New FatBendKey
        key.Line = Line
        key.Section = Section
        key.Curve = Curve

        If COMND = "LOAD" Then
            Return load(key, Sigma_ok_1, Sigma_ok_2, Sigma_ok_res, Sigma_uk_1, Sigma_uk_2, Sigma_uk_res)
        ElseIf COMND = "SAVE" Then
            Return Save(key, Sigma_ok_1, Sigma_ok_2, Sigma_ok_res, Sigma_uk_1, Sigma_uk_2, Sigma_uk_res)
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' On a miss it returns False and leaves the caller's ByRef values untouched, so callers must
    ''' check the result before using them.
    ''' </summary>
    Private Function load(key As FatBendKey, ByRef Sigma_ok_1 As Single, ByRef Sigma_ok_2 As Single, ByRef Sigma_ok_res As Single, ByRef Sigma_uk_1 As Single, ByRef Sigma_uk_2 As Single, ByRef Sigma_uk_res As Single)
        If buffer.ContainsKey(key) Then
            Dim value As FatBendBufferValue
            value = buffer(key)
            Sigma_ok_1 = value.Sigma_ok_1
            Sigma_ok_2 = value.Sigma_ok_2
            Sigma_ok_res = value.Sigma_ok_res
            Sigma_uk_1 = value.Sigma_uk_1
            Sigma_uk_2 = value.Sigma_uk_2
            Sigma_uk_res = value.Sigma_uk_res
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' An existing entry for the key is overwritten, so the last save wins. The function always
    ''' returns True.
    ''' </summary>
    Private Function Save(key As FatBendKey, ByRef Sigma_ok_1 As Single, ByRef Sigma_ok_2 As Single, ByRef Sigma_ok_res As Single, ByRef Sigma_uk_1 As Single, ByRef Sigma_uk_2 As Single, ByRef Sigma_uk_res As Single)
        Dim value As FatBendBufferValue
        value.Sigma_ok_1 = Sigma_ok_1
        value.Sigma_ok_2 = Sigma_ok_2
        value.Sigma_ok_res = Sigma_ok_res
        value.Sigma_uk_1 = Sigma_uk_1
        value.Sigma_uk_2 = Sigma_uk_2
        value.Sigma_uk_res = Sigma_uk_res
        If buffer.ContainsKey(key) Then
            buffer(key) = value
        Else
            buffer.Add(key, value)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Takes the largest of the _1 and _2 stresses, top and bottom, across all entries for the
    ''' given curve. The _res fields are ignored. Because it starts at 0, an empty buffer or
    ''' all-negative stresses give 0. For example, ok 12 and 15 with uk −3 and 8 gives 15.
    ''' </summary>
    Public Function MaxSigma(ByVal Curve As enumFatBendBuffer)
        Dim retval As Single = 0
        For Each kvp In buffer
            If kvp.Key.Curve = Curve Then
                With kvp.Value
                    Dim a = Math.Max(.Sigma_ok_1, .Sigma_ok_2)
                    Dim b = Math.Max(.Sigma_uk_1, .Sigma_uk_2)
                    retval = Math.Max(Math.Max(a, b), retval)
                End With
            End If
        Next
        Return retval
    End Function
    Public Sub New()
    End Sub
End Class
