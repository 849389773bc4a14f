' Caches five Single values per line and section in a dictionary keyed by BufferKey. DataAccess
' takes "LOAD" or "SAVE" and builds the key from iLinje and iSnitt. Load copies a stored entry
' into the ByRef arguments through PopulateOutValues. Save packs the arguments with
' CreateValueElement and inserts or replaces the entry.
Option Explicit On

Public Class clsSkjuvWkFilBuffer

    ''' <summary>
    ''' The stored record. Adding a field means updating both PopulateOutValues and
    ''' CreateValueElement.
    ''' </summary>
    Protected Structure SkjuvWkFilBufferValue
        Dim fSigmaST As Single
        Dim fNy As Single
        Dim fSrm As Single
        Dim fAsv As Single
        Dim fWk As Single
    End Structure

    Private buffer As New Dictionary(Of BufferKey, SkjuvWkFilBufferValue)

    ''' <summary>
    ''' Returns a boxed True after a save or a successful load, and False for a missing key or any
    ''' other command. On a False result the ByRef arguments are left as passed.
    ''' </summary>
    Public Function DataAccess(ByRef iLinje As Integer, ByRef iSnitt As Integer,
                                   ByRef fSigmaST As Single, ByRef fNy As Single, ByRef fSrm As Single,
                                   ByRef fAsv As Single, ByRef fWk As Single, ByRef szComnd As String) As Object


        Dim key As BufferKey = New BufferKey
        key.Line = iLinje
        key.Section = iSnitt

        If szComnd = "LOAD" Then
            Return Load(key, fSigmaST, fNy, fSrm, fAsv, fWk, szComnd)
        ElseIf szComnd = "SAVE" Then
            Return Save(key, fSigmaST, fNy, fSrm, fAsv, fWk)
        Else
            Return False
        End If


    End Function

    Private Function Load(ByRef key As BufferKey, ByRef fSigmaST As Single, ByRef fNy As Single, ByRef fSrm As Single,
                                  ByRef fAsv As Single, ByRef fWk As Single, ByRef szComnd As String) As Boolean


        If buffer.ContainsKey(key) Then
            Dim values As SkjuvWkFilBufferValue
            values = buffer(key)

            PopulateOutValues(fSigmaST, fNy, fSrm, fAsv, fWk, values)

            Return True
        Else
            Return False
        End If

    End Function

    Private Function Save(ByRef key As BufferKey, ByRef fSigmaST As Single, ByRef fNy As Single, ByRef fSrm As Single,
                                  ByRef fAsv As Single, ByRef fWk As Single) As Boolean

        Dim values As SkjuvWkFilBufferValue = CreateValueElement(fSigmaST, fNy, fSrm, fAsv, fWk)

        ' An existing entry for the same line and section is replaced, so only the latest save is
        ' kept.
        If buffer.ContainsKey(key) Then
            buffer(key) = values
        Else
            buffer.Add(key, values)
        End If

        Return True

    End Function

    Private Sub PopulateOutValues(ByRef fSigmaST As Single, ByRef fNy As Single, ByRef fSrm As Single,
                                  ByRef fAsv As Single, ByRef fWk As Single,
                                  ByRef values As SkjuvWkFilBufferValue)

        fSigmaST = values.fSigmaST
        fNy = values.fNy
        fSrm = values.fSrm
        fAsv = values.fAsv
        fWk = values.fWk

    End Sub

    Private Function CreateValueElement(ByRef fSigmaST As Single, ByRef fNy As Single, ByRef fSrm As Single,
                                  ByRef fAsv As Single, ByRef fWk As Single) As SkjuvWkFilBufferValue

        Dim values As New SkjuvWkFilBufferValue With {
            .fAsv = fAsv,
            .fNy = fNy,
            .fSigmaST = fSigmaST,
            .fSrm = fSrm,
            .fWk = fWk
        }

        Return values

    End Function
End Class
