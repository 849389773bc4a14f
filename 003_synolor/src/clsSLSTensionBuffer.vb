''' <summary>
''' Keeps stress-check results per line, section and envelope in a dictionary, so a calculation pass
''' can save them and a report pass can read them back later. DataAccess builds the composite key
''' from its first three arguments and dispatches on its command string to Load or Save. These copy
''' the eight result fields between the caller's ByRef variables and a stored value structure.
''' </summary>
Friend Class clsSLSTensionBuffer
    ''' <summary>
    ''' Keys are structures compared field by field by the default ValueType equality, so the same
    ''' line, section and envelope always find the same entry.
    ''' </summary>
    Protected buffer As Dictionary(Of TensionKey, TensionBufferValue)

    Public Sub New()
        Me.buffer = New Dictionary(Of TensionKey, TensionBufferValue)()
    End Sub

    Friend Function DataAccess(ByRef Line As Integer, _
                               ByRef Section As Integer, _
                               ByRef eEnvelope As enumEnvelope, _
                               ByRef eStressLimitation As enumStressLimitation, _
                               ByRef eSLSStatusCode As enumSLSStatusCode, _
                               ByRef Z As Single, _
                               ByRef AID As Single, _
                               ByRef IID As Single, _
                               ByRef SCC As Single, _
                               ByRef SCT As Single, _
                               ByRef SST As Single, _
                               ByRef szComnd As String)
        Dim Key As New TensionKey()
        Key.Line = Line
        Key.Section = Section
        Key.eEnvelope = eEnvelope
        ' Only the strings LOAD and SAVE act; any other command touches nothing and returns False.
        If szComnd = "LOAD" Then
            Return Load(Key, eStressLimitation, eSLSStatusCode, Z, AID, IID, SCC, SCT, SST)
        ElseIf szComnd = "SAVE" Then
            Return Save(Key, eStressLimitation, eSLSStatusCode, Z, AID, IID, SCC, SCT, SST)
        End If
        Return False
    End Function

    Protected Function Load(ByVal key As TensionKey, ByRef eStressLimitation As enumStressLimitation, ByRef eSLSStatusCode As enumSLSStatusCode, ByRef Z As Single, ByRef AID As Single, ByRef IID As Single, ByRef SCC As Single, ByRef SCT As Single, ByRef SST As Single)
        ' For a missing key, the ByRef outputs are left unchanged and False is returned, so a
        ' caller that ignores the result keeps its earlier values.
        If Me.buffer.ContainsKey(key) Then
            Dim value As TensionBufferValue = Me.buffer(key)
            eStressLimitation = value.eStressLimitation
            eSLSStatusCode = value.eSLSStatusCode
            Z = value.Z
            AID = value.AID
            IID = value.IID
            SCC = value.SCC
            SCT = value.SCT
            SST = value.SST
            Return True
        End If
        Return False
    End Function

    Protected Function Save(ByVal key As TensionKey, ByRef eStressLimitation As enumStressLimitation, ByRef eSLSStatusCode As enumSLSStatusCode, ByRef Z As Single, ByRef AID As Single, ByRef IID As Single, ByRef SCC As Single, ByRef SCT As Single, ByRef SST As Single)
        Dim value As TensionBufferValue
        value.eStressLimitation = eStressLimitation
        value.eSLSStatusCode = eSLSStatusCode
        value.Z = Z
        value.AID = AID
        value.IID = IID
        value.SCC = SCC
        value.SCT = SCT
        value.SST = SST
        ' An existing entry is replaced, so saving again for the same key keeps only the latest
        ' values.
        If Me.buffer.ContainsKey(key) Then
            Me.buffer(key) = value
        Else
            Me.buffer.Add(key, value)
        End If
        Return True
    End Function

#Region "Nested Types"
    ''' <summary>
    ''' Records which limit was exceeded: none, the concrete compression limit or the steel stress
    ''' limit. When both are exceeded, the steel limit is stored.
    ''' </summary>
    Friend Enum enumStressLimitation
        ok = 0
        k1_72 = 1
        k3_72 = 2
    End Enum

    Protected Structure TensionKey
        Public Line As Integer
        Public Section As Integer
        Public eEnvelope As enumEnvelope
    End Structure

    Protected Structure TensionBufferValue
        Public eStressLimitation As enumStressLimitation
        Public eSLSStatusCode As enumSLSStatusCode
        Public Z As Single
        Public AID As Single
        Public IID As Single
        Public SCC As Single
        Public SCT As Single
        Public SST As Single
    End Structure
#End Region
End Class
