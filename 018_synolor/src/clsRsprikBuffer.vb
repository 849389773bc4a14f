' Stores seven Single results plus a status code, keyed by a Line, Number and Kurva triple, so
' values saved earlier can be read back later. Callers go only through DataAccess, which builds
' the key and uses a command string to pick Load or Save. Those two copy values between the ByRef
' arguments and a stored value structure. All state lives in one dictionary, which keeps its
' entries until clear is called.
Imports EC_parameters.ec_parameterConstants
Imports EC_units

Public Class clsRsprikBuffer


    ''' <summary>
    ''' The key is a structure, so two keys with the same Line, Number and Kurva compare equal
    ''' through the default field-by-field ValueType equality and hashing.
    ''' </summary>
    Private buffer As Dictionary(Of RsprikBufferKey, RsprikBufferValue)




    Public Sub New()

        buffer = New Dictionary(Of RsprikBufferKey, RsprikBufferValue)

    End Sub

    ''' <summary>
    ''' Removes every stored entry, so each later LOAD misses until its entry is saved again.
    ''' </summary>
    Public Sub clear()
        buffer.Clear()
    End Sub

    ''' <summary>
    ''' The result is an Object holding the Boolean returned by Load or Save. For LOAD the eight
    ''' value arguments are outputs, and for SAVE they are only read. Any command other than "LOAD"
    ''' or "SAVE" returns False and leaves the arguments untouched.
    ''' </summary>
    Public Function DataAccess(ByRef lLinje As Integer, ByRef NUMMER As Integer, ByRef KURVA As Integer, ByRef k1 As Single, ByRef kt As Single, ByRef SRM As Single, ByRef MSPRIK As Single, ByRef SST As Single, ByRef esmecm As Single, ByRef wk As Single, ByRef eStatusCodewk As enumSLSStatusCode, ByRef COMND As String) As Object


        Dim key As New RsprikBufferKey With {.Line = lLinje, .Number = NUMMER, .Kurva = KURVA}
        If COMND = "LOAD" Then
            Return Load(key, k1, kt, SRM, MSPRIK, SST, esmecm, wk, eStatusCodewk)
        ElseIf COMND = "SAVE" Then
            Return Save(key, k1, kt, SRM, MSPRIK, SST, esmecm, wk, eStatusCodewk)
        End If

        Return False ' Should never happen..
    End Function

    ''' <summary>
    ''' On a hit it fills the outputs and returns True. On a miss it zeroes them and returns False,
    ''' so the return value is the only way to tell a miss from a stored entry that holds zeros.
    ''' </summary>
    Private Function Load(ByRef key As RsprikBufferKey, ByRef k1 As Single, ByRef kt As Single, ByRef SRM As Single, ByRef MSPRIK As Single, ByRef SST As Single, ByRef esmecm As Single, ByRef WK As Single, ByRef eStatusCodewk As enumSLSStatusCode) As Boolean

        ' LÄSA

        If buffer.ContainsKey(key) Then
            Dim values As RsprikBufferValue = buffer(key)
            PopulateOutValues(k1, kt, SRM, MSPRIK, SST, esmecm, WK, eStatusCodewk, values)
            Return True
        Else

            ' key was not found; set output parameters to 0.
            k1 = 0
            kt = 0
            SRM = 0
            MSPRIK = 0
            SST = 0
            esmecm = 0
            WK = 0
            ' A miss still reports the Ok status, not an error code.
            eStatusCodewk = enumSLSStatusCode.Ok

            Return False
        End If


    End Function
    ''' <summary>
    ''' The last write wins: saving the same Line, Number and Kurva twice replaces the earlier
    ''' values. The function always returns True.
    ''' </summary>
    Private Function Save(ByRef key As RsprikBufferKey, ByRef k1 As Single, ByRef kt As Single, ByRef SRM As Single, ByRef MSPRIK As Single, ByRef SST As Single, ByRef esmecm As Single, ByRef WK As Single, ByRef eStatusCodewk As enumSLSStatusCode) As Boolean
        ' SPARA

        Dim value As RsprikBufferValue = CreateValueElement(k1, kt, SRM, MSPRIK, SST, esmecm, WK, eStatusCodewk)

        If buffer.ContainsKey(key) Then
            ' key exists, just update
            buffer.Item(key) = value
        Else
            ' keys doesnt exist, create new
            buffer.Add(key, value)
        End If

        Return True

    End Function

    Private Sub PopulateOutValues(ByRef k1 As Single, ByRef kt As Single, ByRef SRM As Single, ByRef MSPRIK As Single, ByRef SST As Single, ByRef esmecm As Single, ByRef WK As Single, ByRef eStatusCodewk As enumSLSStatusCode, ByRef values As RsprikBufferValue)
        k1 = values.k1
        kt = values.kt
        SRM = values.SRM
        MSPRIK = values.MSPRIK
        SST = values.SST
        esmecm = values.esmecm
        WK = values.WK
        eStatusCodewk = values.eStatusCodewk
    End Sub

    Private Function CreateValueElement(ByRef k1 As Single, ByRef kt As Single, ByRef SRM As Single, ByRef MSPRIK As Single, ByRef SST As Single, ByRef esmecm As Single, ByRef WK As Single, ByRef eStatusCodewk As enumSLSStatusCode) As RsprikBufferValue
        ' Return table element:

        Return New RsprikBufferValue With {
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


    ''' <summary>
    ''' Because this is a structure, the dictionary holds its own copy of the key, so changing a key
    ''' variable after Save does not alter the stored entry.
    ''' </summary>
    Protected Structure RsprikBufferKey
        Public Line As Integer
        Public Number As Integer ' Knot-nr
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
End Class
