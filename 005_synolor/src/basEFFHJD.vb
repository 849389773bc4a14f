''' <summary>
''' Computes an effective stress: with NJ zero it returns ZTP(1); otherwise it sums JIL(il)*ZTP(il)
''' for il = 1..NL and divides by NJ.
''' </summary>
Module basEFFHJD

    Public Function EffHjd(ByRef ZTP() As Single, ByRef NJ As Integer, ByRef NL As Integer, ByRef JIL() As Integer) As Single
        '       NJ = 0 =>  Strängspänning endast drag
        If NJ = 0 Then
            EffHjd = ZTP(1)
            Exit Function
        End If

        EffHjd = 0.0#
        For il As Integer = 1 To NL
            EffHjd = EffHjd + JIL(il) * ZTP(il)
        Next
        EffHjd = EffHjd / NJ

    End Function

End Module
