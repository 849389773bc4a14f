' Caches SLS values per combination of line, number and curve: k1, kt, SRM, MSPRIK, SST, esmecm,
' WK and a status code. DataAccess is the only public access. It builds a RsprikBufferKey from the
' three integers, then acts on the command string. For LOAD it copies a stored entry into the
' caller's ByRef variables; for SAVE it stores the caller's values. All entries live in one
' Dictionary that the constructor creates and clear empties.
Option Strict On

Public Class clsRsprikBuffer
    ''' <summary>
    ''' Keys compare by value through the structure's default field-by-field equality, so two keys
    ''' with equal Line, Number and Kurva address the same entry.
    ''' </summary>
    Private buffer As Dictionary(Of RsprikBufferKey, RsprikBufferValue)

    Protected Structure RsprikBufferKey
        Public Line As Integer
        Public Number As Integer
        Public Kurva As Integer
    End Structure

    Protected Structure RsprikBufferValue
        Public k1 As Single
        Public kt As Single
        Public SRM As Single
        Public MSPRIK As Single
        Public SST As Single
        Public esmecm As Single
        Public WK As Single
        Public eStatusCodewk As enumSLSStatusCode
    End Structure

    Public Sub New()
        buffer = New Dictionary(Of RsprikBufferKey, RsprikBufferValue)()
    End Sub

    Public Sub clear()
        buffer.Clear()
    End Sub
    ''' <summary>
    ''' Returns a Boolean boxed in Object. LOAD returns True on a hit and False on a miss, and SAVE
    ''' always returns True. Any other command returns False and leaves every ByRef argument
    ''' unchanged.
    ''' </summary>
    Public Function DataAccess(ByRef lLinje As Integer,
                               ByRef NUMMER As Integer,
                               ByRef KURVA As Integer,
                               ByRef k1 As Single,
                               ByRef kt As Single,
                               ByRef SRM As Single,
                               ByRef MSPRIK As Single,
                               ByRef SST As Single,
                               ByRef esmecm As Single,
                               ByRef wk As Single,
                               ByRef eStatusCodewk As enumSLSStatusCode,
                               ByRef COMND As String) As Object
        Dim key As RsprikBufferKey = New RsprikBufferKey() With {
            .Line = lLinje,
            .Number = NUMMER,
            .Kurva = KURVA
        }


        If COMND = "LOAD" Then
            Return Load(key, k1, kt, SRM, MSPRIK, SST, esmecm, wk, eStatusCodewk)
        ElseIf COMND = "SAVE" Then
            Return Save(key, k1, kt, SRM, MSPRIK, SST, esmecm, wk, eStatusCodewk)
        Else
            Return False
        End If
    End Function
    Private Function Load(ByRef key As RsprikBufferKey,
                            ByRef k1 As Single,
                            ByRef kt As Single,
                            ByRef SRM As Single,
                            ByRef MSPRIK As Single,
                            ByRef SST As Single,
                            ByRef esmecm As Single,
                            ByRef WK As Single,
                            ByRef eStatusCodewk As enumSLSStatusCode) As Boolean
        ' On a miss every output is reset to 0 and the status to Ok, so callers never keep values
        ' from an earlier call. The False return distinguishes a miss from a stored entry that
        ' happens to hold zeros.
        If buffer.ContainsKey(key) Then
            Dim values As RsprikBufferValue = buffer(key)
            PopulateOutValues(k1, kt, SRM, MSPRIK, SST, esmecm, WK, eStatusCodewk, values)
            Return True
        Else
            k1 = 0
            kt = 0
            SRM = 0
            MSPRIK = 0
            SST = 0
            esmecm = 0
            WK = 0
            eStatusCodewk = enumSLSStatusCode.Ok
            Return False
        End If
    End Function

    Private Function Save(ByRef key As RsprikBufferKey,
                            ByRef k1 As Single,
                            ByRef kt As Single,
                            ByRef SRM As Single,
                            ByRef MSPRIK As Single,
                            ByRef SST As Single,
                            ByRef esmecm As Single,
                            ByRef WK As Single,
                            ByRef eStatusCodewk As enumSLSStatusCode) As Boolean
        Dim values As RsprikBufferValue = CreateValueElement(k1,
                            kt,
                            SRM,
                            MSPRIK,
                            SST,
                            esmecm,
                            WK,
                            eStatusCodewk)

        ' An existing key is overwritten, so a second SAVE for the same line, number and curve
        ' replaces the first values.
        If buffer.ContainsKey(key) Then
            buffer(key) = values
        Else
            buffer.Add(key, values)
        End If

        Return True
    End Function
    ''' <summary>
    ''' Copies all eight fields of a stored entry into the caller's variables; Load uses it on a
    ''' hit.
    ''' </summary>
    Private Sub PopulateOutValues(ByRef k1 As Single,
                            ByRef kt As Single,
                            ByRef SRM As Single,
                            ByRef MSPRIK As Single,
                            ByRef SST As Single,
                            ByRef esmecm As Single,
                            ByRef WK As Single,
                            ByRef eStatusCodewk As enumSLSStatusCode,
                            ByRef values As RsprikBufferValue)
        k1 = values.k1
        kt = values.kt
        SRM = values.SRM
        MSPRIK = values.MSPRIK
        SST = values.SST
        esmecm = values.esmecm
        WK = values.WK
        eStatusCodewk = values.eStatusCodewk

    End Sub


    Private Function CreateValueElement(ByRef k1 As Single,
                            ByRef kt As Single,
                            ByRef SRM As Single,
                            ByRef MSPRIK As Single,
                            ByRef SST As Single,
                            ByRef esmecm As Single,
                            ByRef WK As Single,
                            ByRef eStatusCodewk As enumSLSStatusCode) As RsprikBufferValue
        ' Builds a new structure value, so the stored entry does not change when the caller's
        ' variables change after a SAVE.
        Return New RsprikBufferValue() With {
        .k1 = k1,
        .kt = kt,
        .SRM = SRM,
        .MSPRIK = MSPRIK,
        .SST = SST,
        .esmecm = esmecm,
        .WK = WK,
        .eStatusCodewk = eStatusCodewk
    }
    End Function
End Class
