' Solves VLED times DEF equals HLED for NHLED right-hand-side columns over NRAD unknowns, with
' arrays used from index 1. It first clears each row below the diagonal without swapping rows,
' then fills DEF by back substitution. VLED and HLED come back reduced in place.
Imports System.Math

Module basLES

    Public Sub LES(ByRef NRAD As Integer, ByVal NHLED As Integer, ByRef VLED(,) As Double, ByRef HLED(,) As Double, ByRef DEF(,) As Double)
        Dim RELTAL As Single

        Dim SUM As Double
        Dim FAKTOR As Double
        Dim IV, IV_1, IFT, ID, IK As Integer

        'värde för nollbegränsning, positivt tal
        RELTAL = Abs(VLED(1, 1) * 1.0E-10)

        'Gauss-Jordan-algoritm

        For IV = 2 To NRAD
            IV_1 = IV - 1
            For IFT = 1 To IV_1 'Faktor att multiplicera raden med
                ID = IFT
                If Abs(VLED(IV, IFT)) > RELTAL Then
                    ' Row IV is scaled by FAKTOR and pivot row ID is subtracted, which zeroes
                    ' column IFT. For example, rows [2, 1] and [4, 3] give FAKTOR 0.5, and row 2
                    ' becomes [0, 0.5].
                    FAKTOR = VLED(ID, IFT) / VLED(IV, IFT)
                    ' Transformera vektionen
                    For IK = IFT To NRAD
                        VLED(IV, IK) = VLED(IV, IK) * FAKTOR - VLED(ID, IK)
                    Next IK
                    For IK = 1 To NHLED
                        HLED(IV, IK) = HLED(IV, IK) * FAKTOR - HLED(ID, IK)
                    Next IK
                End If
            Next IFT
        Next IV

        'beräknning av löst ekv.system

        For IV = NRAD To 1 Step -1

            For IFT = 1 To NHLED
                SUM = 0.0#

                For IK = IV + 1 To NRAD
                    SUM = SUM + VLED(IV, IK) * DEF(IK, IFT)
                Next IK

                ' Near zero means at most RELTAL, which scales with VLED(1,1); when that entry is
                ' 0, only exact zeros count as near zero.
                If Abs(VLED(IV, IV)) > RELTAL Then
                    DEF(IV, IFT) = (HLED(IV, IFT) - SUM) / VLED(IV, IV)
                ElseIf Abs(HLED(IV, IFT) - SUM) > RELTAL Then
                    ' A near-zero pivot with a nonzero remainder yields 1.0E+38; if the remainder
                    ' is also near zero, DEF keeps its previous value.
                    DEF(IV, IFT) = 1.0E+38
                End If
            Next IFT
        Next IV
    End Sub

End Module
