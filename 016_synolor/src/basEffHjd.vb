' Returns ZTP(1) when NJ is zero; otherwise it returns the JIL-weighted sum of ZTP(1..NL) divided
' by NJ, e.g. JIL 2,1 and ZTP 0.1,0.4 with NJ 3 give 0.2.
Option Strict Off
Option Explicit On

Module basEFFHJD
    Function EffHjd(ByRef ZTP() As Single, ByRef NJ As Integer, ByRef NL As Integer, ByRef JIL() As Integer) As Single
        Dim I As Integer
        Dim SUM As Single

        If NJ = 0 Then
            EffHjd = ZTP(1)
        Else
            SUM = 0
            For I = 1 To NL
                SUM = SUM + JIL(I) * ZTP(I)
            Next I
            EffHjd = SUM / NJ
        End If
    End Function
End Module
