''' <summary>
''' Collects the load cases read from basBERMRK12_Ec7.FLAST into a numbered store. LASTER fetches
''' case 1, 2 and so on until FLAST reports NRES = 0, adds the caller's PXS, PZC + PZS and MYS to
''' each case, and saves it through LAST. LAST keeps up to indices 0 to 31 in static arrays that
''' persist between calls. A "LOAD" for an index returns whatever the last "SAVE" for that index
''' wrote.
''' </summary>
Module basLSTSAM

    Public Enum enumLastId
        eBrottgrans
        eBruksgrans
        eSattning
    End Enum
    Public Sub LASTER(ByRef PXS As Single, ByRef PZS As Single, ByRef PZC As Single, ByRef MYS As Single, ByRef NLKB As Integer)

        Dim SPXD, SPYD, SPZD, SMXD, SMYD As Single
        Dim NRES, NR As Integer
        Dim LastId As synolor.basLSTSAM.enumLastId
        NR = 0

        NLKB = 0
120:    NR = NR + 1
        basBERMRK12_Ec7.FLAST(NR, NRES, LastId, SPXD, SPYD, SPZD, SMXD, SMYD, "LOAD")
        If NRES = 0 Then
            Exit Sub
        End If
        ' Example: a case with SPZD = 100, PZC = 20 and PZS = 5 is saved with SPZD = 125. SPYD and
        ' SMXD pass through unchanged.
        SMYD = SMYD + MYS
        SPXD = SPXD + PXS
        SPZD = SPZD + PZC + PZS
        NLKB = NLKB + 1
        LAST(NLKB, LastId, SPXD, SPYD, SPZD, SMXD, SMYD, "SAVE")
        GoTo 120

    End Sub

    '2008-05-19
    Public Sub LAST(ByRef NR As Integer, ByRef LastId As basLSTSAM.enumLastId, ByRef SPXD As Single, ByRef SPYD As Single, ByRef SPZD As Single, ByRef SMXD As Single, ByRef SMYD As Single, ByRef COMND As String)

        Const MAXL = 31, MAXLD = 5
        Static KLASTI(MAXL) As enumLastId
        Static RLASTD(MAXL, MAXLD) As Single

        If COMND = "SAVE" Then

            KLASTI(NR) = LastId
            RLASTD(NR, 1) = SPXD
            RLASTD(NR, 2) = SPYD
            RLASTD(NR, 3) = SPZD
            RLASTD(NR, 4) = SMXD
            RLASTD(NR, 5) = SMYD


        ElseIf COMND = "LOAD" Then

            LastId = KLASTI(NR)
            SPXD = RLASTD(NR, 1)
            SPYD = RLASTD(NR, 2)
            SPZD = RLASTD(NR, 3)
            SMXD = RLASTD(NR, 4)
            SMYD = RLASTD(NR, 5)


        End If
    End Sub

End Module
