' Takes secant-style steps toward the x whose caller-evaluated y equals the target Y. Each call
' moves NEWX/NEWY into OLDX/OLDY and writes the next trial x to NEWX. It returns True once NEWY is
' within EPS of Y or the last two y values match. The first call (NLOOP = 1) only halves NEWX.
Option Strict Off
Option Explicit On
Module basOKINP
    Public Function OKINP(ByRef NLOOP As Single, ByRef OLDX As Single, ByRef OLDY As Single, ByRef NEWX As Single, ByRef NEWY As Single, ByRef Y As Single, ByRef EPS As Single) As Boolean
        Dim X As Single
        If NLOOP = 1 Then
            X = NEWX * 0.5
            OKINP = False
        ElseIf System.Math.Abs(Y - NEWY) < EPS Then
            OKINP = True
            X = OLDX
        ElseIf NEWY = OLDY Then
            OKINP = True
            X = OLDX
        Else
            X = OLDX + ((NEWX - OLDX) / (NEWY - OLDY)) * (Y - OLDY)
            OKINP = False
        End If
        OLDX = NEWX
        OLDY = NEWY
        NEWX = X
        OKINP = OKINP
    End Function
    Public Function OKINP2(ByRef OLDX As Single, ByRef OLDY As Single, ByRef NEWX As Single, ByRef NEWY As Single, ByRef Y As Single, ByRef EPS As Single) As Boolean
        ' Static, so a converged call hands back the x from the last call that interpolated.
        Static X As Single
        If System.Math.Abs(Y - NEWY) < EPS Then
            OKINP2 = True
        ElseIf System.Math.Abs(NEWY - OLDY) < EPS Then
            OKINP2 = True
        Else
            X = OLDX + ((NEWX - OLDX) / (NEWY - OLDY)) * (Y - OLDY)
            OKINP2 = False
        End If
        OLDX = NEWX
        OLDY = NEWY
        NEWX = X
        OKINP2 = OKINP2
    End Function
End Module
