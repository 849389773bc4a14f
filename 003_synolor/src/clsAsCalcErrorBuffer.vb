''' <summary>
''' Keeps one path type and status code for each line and section pair in a dictionary, driven by a
''' text command. DataAccess maps "SAVE" to insert-or-replace, "LOAD" to copying the stored pair
''' into its ByRef arguments, and "INIT" to emptying the dictionary. Any other command returns False
''' and changes nothing.
''' </summary>
Public Class clsAsCalcErrorBuffer
    ''' <summary>
    ''' Keyed by line and section only, so a later SAVE for the same pair replaces the earlier entry
    ''' whatever its path type.
    ''' </summary>
    Private buffer As Dictionary(Of BufferKey, AsCalcErrorBufferValue)
    Private Structure AsCalcErrorBufferValue
        Dim ePathType As enumPathType
        Dim eStatusCode As enumRebarStatusCode
    End Structure


    Public Sub New()
        buffer = New Dictionary(Of BufferKey, AsCalcErrorBufferValue)
    End Sub


    ''' <summary>
    ''' The return value is True on a successful command and False for an unknown command or a LOAD
    ''' with no entry.
    ''' </summary>
    Public Function DataAccess(ByRef lLinje As Integer, ByRef lSnitt As Integer, ByRef ePathType As enumPathType, ByRef eStatusCode As enumRebarStatusCode, ByRef szComnd As String)
        Dim key = New BufferKey
        key.Line = lLinje
        key.Section = lSnitt
        If szComnd = "LOAD" Then
            Return Load(key, ePathType, eStatusCode)

        ElseIf szComnd = "SAVE" Then
            Return Save(key, ePathType, eStatusCode)

        ElseIf szComnd = "INIT" Then
            buffer.Clear
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' When the key is missing, False is returned and the caller's arguments keep the values they
    ''' already had.
    ''' </summary>
    Private Function Load(ByRef key As BufferKey, ByRef ePathType As enumPathType, ByRef eStatusCode As enumRebarStatusCode) As Boolean
        If buffer.ContainsKey(key) Then
            Dim v = buffer(key)
            PopulateOutValues(ePathType, eStatusCode, v)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Overwrites an existing entry instead of calling Add, which would throw on a duplicate key,
    ''' so a SAVE always returns True.
    ''' </summary>
    Private Function Save(ByRef key As BufferKey, ByRef ePathType As enumPathType, ByRef eStatusCode As enumRebarStatusCode) As Boolean
        Dim v = CreateValueElement(ePathType, eStatusCode)
        If buffer.ContainsKey(key) Then
            buffer(key) = v
        Else
            buffer.Add(key, v)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes through the ByRef parameters, which is how LOAD hands the values back to the original
    ''' caller.
    ''' </summary>
    Private Sub PopulateOutValues(ByRef ePathType As enumPathType, ByRef eStatusCode As enumRebarStatusCode, ByRef values As AsCalcErrorBufferValue)
        ePathType = values.ePathType
        eStatusCode = values.eStatusCode
    End Sub

    Private Function CreateValueElement(ByRef ePathType As enumPathType, ByRef eStatusCode As enumRebarStatusCode) As AsCalcErrorBufferValue
        Dim v = New AsCalcErrorBufferValue
        v.ePathType = ePathType
        v.eStatusCode = eStatusCode
        Return v
    End Function


End Class
