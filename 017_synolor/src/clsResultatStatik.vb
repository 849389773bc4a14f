''' <summary>
''' Stores static results for each column and strip direction in an in-memory dictionary so they can
''' be saved once and read back later. DataAccess turns PELNR and StrimleRiktning into one key, then
''' passes the call to Load or Save according to the command string. Load copies the eleven stored
''' values into the caller's ByRef arguments. Save packs those arguments into a record and adds it
''' or overwrites the existing one. Init empties the store, so Loads before the next Save miss.
''' </summary>
Public Class clsResultatStatik
    ''' <summary>
    ''' The key has two fields, so the same PELNR can hold one record for each direction side by
    ''' side.
    ''' </summary>
    Protected Structure keyResultatStatik
        Dim PELNR As Integer
        Dim StrimleRiktning As enumStrimleRiktning
    End Structure

    Protected Structure structResultatStatik
        Dim R As Single         'Reaktion
        Dim MS As Single        'Maximalt formtryck
        Dim X0V1 As Single      'Nollmoment vänster
        Dim X0H1 As Single      'Nollmoment höger
        Dim X0V2 As Single      'Nollmoment vänster
        Dim X0H2 As Single      'Nollmoment höger
        Dim MIP As Single       'Maximalt moment inne i plattan
        Dim MFV As Single       'Maximalt moment kant vänster
        Dim XFV As Single       'Nollmoment i X0,1*l från vänster kant
        Dim MFH As Single       'Maximalt moment kant höger
        Dim XFH As Single       'Nollmoment i X0,1*l från höger kant
    End Structure

    ''' <summary>
    ''' Store keyed by column and direction. Structure keys compare field by field, so equal PELNR
    ''' and direction pairs always reach the same entry.
    ''' </summary>
    Private buffer As New System.Collections.Generic.Dictionary(Of keyResultatStatik, structResultatStatik)


    '******************************************************************************
    '******************************************************************************
    Public Sub Init()
        ' Removes every record for every direction. After this, any Load returns False until a new
        ' Save.
        buffer.Clear()
    End Sub


    '******************************************************************************
    '******************************************************************************
    Public Function DataAccess(ByRef PELNR As Integer, ByRef StrimleRiktning As enumStrimleRiktning,
                               ByRef R As Single, ByRef MS As Single,
                               ByRef X0V1 As Single, ByRef X0H1 As Single, ByRef X0V2 As Single, ByRef X0H2 As Single,
                               ByRef MIP As Single, ByRef MFV As Single, ByRef XFV As Single, ByRef MFH As Single,
                               ByRef XFH As Single,
                               ByRef szComnd As String)

        ' Both fields are part of the lookup. A Load with the other direction than the one saved
        ' misses and returns False.
        Dim key As New keyResultatStatik With {.PELNR = PELNR, .StrimleRiktning = StrimleRiktning}

        ' Only the exact "LOAD" and "SAVE" commands do anything. Other strings return False and
        ' leave the store and the arguments as they were.
        If szComnd = "LOAD" Then
            Return Load(key, R, MS, X0V1, X0H1, X0V2, X0H2, MIP, MFV, XFV, MFH, XFH)
        ElseIf szComnd = "SAVE" Then
            Return Save(key, R, MS, X0V1, X0H1, X0V2, X0H2, MIP, MFV, XFV, MFH, XFH)
        Else
            Return False
        End If
    End Function

    '******************************************************************************
    '******************************************************************************
    Private Function Load(ByVal key As keyResultatStatik,
                          ByRef R As Single, ByRef MS As Single,
                          ByRef X0V1 As Single, ByRef X0H1 As Single, ByRef X0V2 As Single, ByRef X0H2 As Single,
                          ByRef MIP As Single, ByRef MFV As Single, ByRef XFV As Single, ByRef MFH As Single,
                          ByRef XFH As Single)

        ' On a miss the ByRef arguments keep the caller's values, so the False result must be
        ' checked before they are used.
        If buffer.ContainsKey(key) Then
            Dim lst As structResultatStatik = buffer(key)
            R = lst.R
            MS = lst.MS
            X0V1 = lst.X0V1
            X0H1 = lst.X0H1
            X0V2 = lst.X0V2
            X0H2 = lst.X0H2
            MIP = lst.MIP
            MFV = lst.MFV
            XFV = lst.XFV
            MFH = lst.MFH
            XFH = lst.XFH
            Return True
        Else
            Return False
        End If
    End Function

    '******************************************************************************
    '******************************************************************************
    Private Function Save(ByVal key As keyResultatStatik,
                          ByRef R As Single, ByRef MS As Single,
                          ByRef X0V1 As Single, ByRef X0H1 As Single, ByRef X0V2 As Single, ByRef X0H2 As Single,
                          ByRef MIP As Single, ByRef MFV As Single, ByRef XFV As Single, ByRef MFH As Single,
                          ByRef XFH As Single)

        ' A fresh record takes all eleven arguments, so a repeated Save for the same key replaces
        ' every field of the earlier one.
        Dim lst As New structResultatStatik With {.R = R, .MS = MS, .X0V1 = X0V1, .X0H1 = X0H1, .X0V2 = X0V2, .X0H2 = X0H2,
                                                 .MIP = MIP, .MFV = MFV, .XFV = XFV, .MFH = MFH, .XFH = XFH}

        If buffer.ContainsKey(key) Then
            buffer(key) = lst
        Else
            buffer.Add(key, lst)
        End If
        ' Always True: a new key is added and an existing key is overwritten.
        Return True
    End Function


End Class
