''' <summary>
''' Keeps punching-shear results for each column number in an in-memory dictionary so they can be
''' stored once and read back later. DataAccess is the only public entry apart from Init. Its
''' command string sends the call to Load, which copies a stored record out into the ByRef
''' arguments, or to Save, which builds a record from them and stores it. A Load only finds what a
''' Save for the same PELNR put there since the last Init.
''' </summary>
Public Class clsResultatGenomstansning
    Protected Structure keyResultatGenomstansning
        Dim PELNR As Integer
    End Structure

    Protected Structure structResultatGenomstansning
        Dim VD As Single         'Centrumavstånd Vd=q*bw*h0/Vsd
        Dim D As Single 'Laststörre_Punkt_ringmuskelarmering Vr=Vrd


        Dim Cx As Single
        Dim Cy As Single
        Dim BWSTRX As Single
        Dim BWSTRY As Single
        Dim ASGX As Single
        Dim ASGY As Single
        Dim antalskarx As Single
        Dim antalskary As Single

    End Structure

    ''' <summary>
    ''' Store keyed by column number. A structure key compares by its field value, so two keys with
    ''' the same PELNR reach the same entry. Entries last only as long as this instance.
    ''' </summary>
    Private buffer As New System.Collections.Generic.Dictionary(Of keyResultatGenomstansning, structResultatGenomstansning)


    '******************************************************************************
    '******************************************************************************
    Public Sub Init()
        ' Drops every stored result. After this, a Load returns False for any PELNR until that
        ' PELNR is saved again.
        buffer.Clear()
    End Sub


    '******************************************************************************
    '******************************************************************************
    Public Function DataAccess(ByRef PELNR As Integer,
                               ByRef VD As Single, ByRef D As Single, ByRef Cx As Single, ByRef Cy As Single, ByRef BWSTRX As Single, ByRef BWSTRY As Single,
                               ByRef ASGX As Single, ByRef ASGY As Single,
                               ByRef antalskarx As Single, ByRef antalskary As Single,
                               ByRef szComnd As String)

        Dim key As New keyResultatGenomstansning With {.PELNR = PELNR}

        ' The command must match "LOAD" or "SAVE". Any other string returns False and touches
        ' neither the buffer nor the ByRef arguments.
        If szComnd = "LOAD" Then
            Return Load(key, VD, D, Cx, Cy, BWSTRX, BWSTRY, ASGX, ASGY, antalskarx, antalskary)
        ElseIf szComnd = "SAVE" Then
            Return Save(key, VD, D, Cx, Cy, BWSTRX, BWSTRY, ASGX, ASGY, antalskarx, antalskary)
        Else
            Return False
        End If
    End Function

    '******************************************************************************
    '******************************************************************************
    Private Function Load(ByVal key As keyResultatGenomstansning,
                          ByRef VD As Single, ByRef D As Single, ByRef Cx As Single, ByRef Cy As Single, ByRef BWSTRX As Single, ByRef BWSTRY As Single,
                          ByRef ASGX As Single, ByRef ASGY As Single,
                          ByRef antalskarx As Single, ByRef antalskary As Single)

        ' On a miss the ByRef arguments keep whatever the caller passed in. Callers must check for
        ' False before using them.
        If buffer.ContainsKey(key) Then
            Dim lst As structResultatGenomstansning = buffer(key)
            VD = lst.VD
            D = lst.D
            Cx = lst.Cx
            Cy = lst.Cy
            BWSTRX = lst.BWSTRX
            BWSTRY = lst.BWSTRY

            ASGX = lst.ASGX
            ASGY = lst.ASGY
            antalskarx = lst.antalskarx
            antalskary = lst.antalskary
            Return True
        Else
            Return False
        End If
    End Function

    '******************************************************************************
    '******************************************************************************
    Private Function Save(ByVal key As keyResultatGenomstansning,
                          ByRef VD As Single, ByRef D As Single, ByRef Cx As Single, ByRef Cy As Single, ByRef BWSTRX As Single, ByRef BWSTRY As Single,
                          ByRef ASGX As Single, ByRef ASGY As Single,
                          ByRef antalskarx As Single, ByRef antalskary As Single)

        ' Builds a whole new record from all ten values, so saving over an existing PELNR replaces
        ' every field, not just some.
        Dim lst As New structResultatGenomstansning With {.VD = VD, .D = D, .Cx = Cx, .Cy = Cy, .BWSTRX = BWSTRX, .BWSTRY = BWSTRY,
                                              .ASGX = ASGX, .ASGY = ASGY, .antalskarx = antalskarx, .antalskary = antalskary}

        If buffer.ContainsKey(key) Then
            buffer(key) = lst
        Else
            buffer.Add(key, lst)
        End If
        ' Saving never fails: a new PELNR adds an entry and a repeated one overwrites the old
        ' entry.
        Return True
    End Function


End Class
