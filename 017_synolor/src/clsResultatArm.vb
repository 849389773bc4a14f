''' <summary>
''' Caches result values in memory, keyed by a number and a strip direction. DataAccess builds the
''' key and, on the command "LOAD" or "SAVE", copies the eight values out of the cache or into it.
''' Init empties the cache.
''' </summary>
Public Class clsResultatArm
    Private buffer As New Dictionary(Of keyResultatArm, structResultatArm)
    Public Sub Init()
        buffer.Clear()
    End Sub
    ''' <summary>
    ''' Used as a dictionary key through default structure equality, so two keys match when both
    ''' PELNR and STRM are equal.
    ''' </summary>
    Protected Structure keyResultatArm
        Public PELNR As Integer
        Public STRM As enumStrimleRiktning
    End Structure
    Protected Structure structResultatArm
        Public ASBUKV As Single
        Public ASBUKH As Single
        Public ASBOK As Single
        Public ASAOK As Single
        Public ASSID As Single
        Public LTOTH As Single
        Public LTOTS As Single
        Public LBOK As Single
    End Structure
    Public Function DataAccess(ByRef PELNR As Int32, ByRef STRM As enumStrimleRiktning, ByRef ASBUKV As Single, ByRef ASBUKH As Single, ByRef ASBOK As Single, ByRef ASAOK As Single, ByRef ASSID As Single, ByRef LTOTH As Single, ByRef LTOTS As Single, ByRef LBOK As Single, ByRef szComnd As String)

        Dim key As keyResultatArm

        key.PELNR = PELNR
        key.STRM = STRM

        ' The command must match exactly, case included; any other string returns False and leaves
        ' the arguments untouched.
        If szComnd = "LOAD" Then
            Return (Load(key, ASBUKV, ASBUKH, ASBOK, ASAOK, ASSID, LTOTH, LTOTS, LBOK))
        ElseIf szComnd = "SAVE" Then
            Return Save(key, ASBUKV, ASBUKH, ASBOK, ASAOK, ASSID, LTOTH, LTOTS, LBOK)
        End If
        Return False
    End Function

    Private Function Load(ByVal key As keyResultatArm, ByRef ASBUKV As Single, ByRef ASBUKH As Single, ByRef ASBOK As Single, ByRef ASAOK As Single, ByRef ASSID As Single, ByRef LTOTH As Single, ByRef LTOTS As Single, ByRef LBOK As Single)
        Dim s As structResultatArm
        ' A missing key returns False without writing the ByRef arguments, so callers keep their
        ' prior values.
        If buffer.ContainsKey(key) Then
            s = buffer(key)

            ASBUKV = s.ASBUKV
            ASBUKH = s.ASBUKH
            ASBOK = s.ASBOK
            ASAOK = s.ASAOK
            ASSID = s.ASSID
            LTOTH = s.LTOTH
            LTOTS = s.LTOTS
            LBOK = s.LBOK
            Return True
        End If
        Return False

    End Function
    Private Function Save(ByVal key As keyResultatArm, ByRef ASBUKV As Single, ByRef ASBUKH As Single, ByRef ASBOK As Single, ByRef ASAOK As Single, ByRef ASSID As Single, ByRef LTOTH As Single, ByRef LTOTS As Single, ByRef LBOK As Single)

        Dim s As structResultatArm

        s.ASBUKV = ASBUKV
        s.ASBUKH = ASBUKH
        s.ASBOK = ASBOK
        s.ASAOK = ASAOK
        s.ASSID = ASSID
        s.LTOTH = LTOTH
        s.LTOTS = LTOTS
        s.LBOK = LBOK

        ' Saving an existing key overwrites its values, so each key holds only the latest save.
        If buffer.ContainsKey(key) Then
            buffer(key) = s
        Else
            buffer.Add(key, s)
        End If
        Return True

    End Function

End Class
