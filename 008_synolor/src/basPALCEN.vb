''' <summary>
''' Computes two signed coordinates for each of the three load directions and keeps them for later
''' use. For each direction, PALCEN takes four rows and columns of the matrix S, solves that system
''' for a unit load with LES, and turns two reaction sums into coordinates. FILPC is the shared
''' store: PALCEN saves into it, while GetPalCentrum and UTPalcentrum read from it. Those readers
''' therefore show computed values only after PALCEN has run.
''' </summary>
Module basPALCEN
    '   MODULEN BERÄKNAR KOORDINATERNA FÖR PÅLCENTRUM,
    '   DVS. PÅLRIKTNINGARS VRIDNINGSCENTRUM.

    '  BERÄKNINGEN BASERAS PÅ DET FÖRSKJUTNINGSTILLSTÅND,
    '  SOM FÅS OM EN YTTRE LAST PÅFÖRS GRUPPEN I KOORDINATERNAS
    '  NOLLRIKTNING.

    Public Sub PALCEN(ByRef S(,) As Double)
        Dim NEI As Integer = 4
        Dim NRHS As Integer = 1
        Dim K, I, L As Integer
        Dim ÚF As Integer

        Dim FORSKJ As Single
        Dim NY(4) As Integer
        Dim ISPÄR(2), SP(2) As Integer
        Dim ß(2) As Single


        ' LES overwrites STYV and X, so both are rebuilt on each pass of K.
        Dim STYV(NEI, NEI) As Double
        Dim X(NEI, NRHS) As Double
        Dim Y(NEI, NRHS) As Double

        '    BERÄKNING SKER FÖR VARJE PÅLRIKTNING SEPARAT.

        For K = 1 To 3

            Select Case K


                Case 1

                    '   KRAFT PÅ PÅLAR 5 OCH 6 (X-RIKTNING)

                    SP(1) = 5
                    SP(2) = 6
                    ISPÄR(1) = 1
                    ISPÄR(1 + 1) = -1

                Case 2

                    '   KRAFT PÅ PÅLAR 4 OCH 6 (Y-RIKTNING)

                    SP(1) = 4
                    SP(2) = 6
                    ISPÄR(1) = -1
                    ISPÄR(1 + 1) = 1

                Case 3

                    '   KRAFT PÅ PÅLAR 4 OCH 5 (Z-RIKTNING)

                    SP(1) = 4
                    SP(2) = 5
                    ISPÄR(1) = 1
                    ISPÄR(1 + 1) = -1

            End Select

            'MATRISERNAS NOLLFÖRANDRING

            X(1, 1) = 0.0#
            X(2, 1) = 0.0#
            X(3, 1) = 0.0#
            X(4, 1) = 0.0#

            '  X = Enhetsmatris

            X(K, 1) = 1.0#

            NY(1) = 1
            NY(2) = 2
            NY(3) = 3
            ' NY keeps indices 1 to 3 plus K + 3; for K = 2 it is 1, 2, 3, 5, and the unit load
            ' goes in row 2.
            NY(4) = K + 3

            '  MATRIS L UPPSTÄLLES

            For I = 1 To 4
                For L = 1 To 4
                    STYV(I, L) = S(NY(I), NY(L))
                Next L
            Next I

            LES(NEI, NRHS, STYV, X, Y)

            For ÚF = 1 To 2
                FORSKJ = 0.0#
                For L = 1 To 4
                    ' FORSKJ is row SP(ÚF) of S multiplied by the solution over the same NY
                    ' indices; ISPÄR then sets its sign.
                    FORSKJ = FORSKJ + S(SP(ÚF), NY(L)) * Y(L, 1)
                Next L

                'BESTÄMMER PÅLCENTRUM FÖR DE OLIKA RIKTNINGARNA

                ß(ÚF) = FORSKJ * ISPÄR(ÚF)
            Next ÚF

            FILPC(K, ß, "SAVE")

        Next K
    End Sub

    Public Sub GetPalCentrum(ByRef lRiktn As Integer, ByRef fPlcKrd1 As Single, ByRef fPlcKrd2 As Single)
        Dim fPlcKrd(2) As Single
        FILPC(lRiktn, fPlcKrd, "LOAD")
        fPlcKrd1 = fPlcKrd(1)
        fPlcKrd2 = fPlcKrd(2)
    End Sub

    Public Sub FILPC(ByRef RIKTN As Integer, ByRef PCKRD() As Single, ByRef CMND As String)


        'init
        '----
        Dim NYTT As Integer = 3
        ' KORD is Static, so saved values last between calls. A LOAD for a direction that was
        ' never saved gives zeros, and any other command does nothing.
        Static KORD(NYTT, 2) As Single

        If CMND = "SAVE" Then
            KORD(RIKTN, 1) = PCKRD(1)
            KORD(RIKTN, 2) = PCKRD(2)
        ElseIf CMND = "LOAD" Then
            PCKRD(1) = KORD(RIKTN, 1)
            PCKRD(2) = KORD(RIKTN, 2)
        End If


    End Sub
    Public Sub UTPalcentrum()
        Const SX As Integer = 1
        Const SY As Integer = 2
        Const SZ As Integer = 3

        Dim XP(2) As Single
        Dim Rader(2) As String
        Rader(0) = "Pålcentrum för resp lastriktning........................"
        Rader(1) = "                  x           y           z"
        Rader(2) = "Lastriktning      m           m           "

        With cyraDex.Doc
            .AddRows(2)
            .AddText(Rader(0))
            .AddRows(1)
            .AddText(Rader(1))
            .AddText(Rader(2))

            FILPC(SX, XP, "LOAD")
            ' The tab stops skip the row's own direction column: X prints at T28 and T40, Y at T16
            ' and T40, and Z at T16 and T28, with XP(2) in the earlier stop.
            .AddWrite({"T6", "A", "T28", "F6.2", "T40", "F6.2"}, "X", XP(2), XP(1))

            FILPC(SY, XP, "LOAD")
            .AddWrite({"T6", "A", "T16", "F6.2", "T40", "F6.2"}, "Y", XP(2), XP(1))

            FILPC(SZ, XP, "LOAD")
            .AddWrite({"T6", "A", "T16", "F6.2", "T28", "F6.2"}, "Z", XP(2), XP(1))

        End With

    End Sub

End Module
