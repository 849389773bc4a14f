''' <summary>
''' Holds a 2D rotation between global and local (x, z) coordinates. Only indices 1 to 3 are used.
''' </summary>
Public Class clsTrnKrd
    Dim m_TM(3, 3) As Double

    Sub New()

    End Sub

    ' Transformationsmatris från grader, positiv (dx,dz)
    Sub TrnMatGrad(ByVal grad As Single)
        Dim vinkel As Double
        vinkel = grad * Math.PI / 180
        TrnMat(Math.Cos(vinkel), Math.Sin(vinkel))
    End Sub
    ' Transformationsmatris från koordinatdifferenser,  positiv (dx,dz) 
    Sub TrnMat(ByVal dx As Single, ByVal dz As Single)
        Dim l As Double
        ' If both dx and dz are 0, then l is 0 and every matrix entry becomes NaN.
        l = Math.Sqrt(dx * dx + dz * dz)
        Dim i, j As Integer
        For j = 1 To 3
            For i = 1 To 3
                m_TM(i, j) = 0
            Next
        Next
        ' The rows hold the unit direction, so the matrix is orthonormal. That is why LG uses its
        ' transpose. For example, dx = 3 and dz = 4 give 0.6 and 0.8.
        m_TM(1, 1) = dx / l : m_TM(2, 2) = m_TM(1, 1)
        m_TM(1, 2) = dz / l : m_TM(2, 1) = -m_TM(1, 2)
        m_TM(3, 3) = 1
    End Sub
    ' Transformerar från globala koordinater till lokala
    Sub fTrnKrdGL(ByRef x As Single, ByRef z As Single)
        Dim xtemp As Double
        ' x is held back in xtemp so that z is still computed from the original x.
        xtemp = m_TM(1, 1) * x + m_TM(1, 2) * z
        z = m_TM(2, 1) * x + m_TM(2, 2) * z
        x = xtemp
    End Sub
    ' Transformerar från lokala koordinater till globala 
    Sub fTrnKrdLG(ByRef x As Single, ByRef z As Single)
        Dim xtemp As Double
        xtemp = m_TM(1, 1) * x + m_TM(2, 1) * z
        z = m_TM(1, 2) * x + m_TM(2, 2) * z
        x = xtemp
    End Sub
    Sub lTrnKrdGL(ByRef x As Integer, ByRef z As Integer)

        Dim fx, fz As Single
        fx = x
        fz = z
        fTrnKrdGL(fx, fz)
        ' Assigning Single to Integer rounds to the nearest value, with halves going to even.
        x = fx
        z = fz

    End Sub
    Sub lTrnKrdLG(ByRef x As Integer, ByRef z As Integer)
        Dim fx, fz As Single
        fx = x
        fz = z
        fTrnKrdLG(fx, fz)
        x = fx
        z = fz
    End Sub
    ' Om skärning finns mellan linjerna X1,Z1  X2,Z2 resp X3,Z3   X4,Z4 då returneras 
    ' en skärningspunkt enligt XRET och ZRET samt variabeln ret = "Y"
    ' Om linjerna sammanfaller ret = "N'
    ' Om linjerna är parallella ret = "1" om det är linje 1 som har skärning med
    ' en annan horisontell linje.
    ' Om linjerna är parallella ret = "2" om det är linje 2 som har skärning med
    ' en annan horisontell linje.
    Sub Skar(ByVal X1 As Single, ByVal Z1 As Single, ByVal X2 As Single, ByVal Z2 As Single, ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, ByRef XRET As Single, ByRef ZRET As Single, ByRef ret As String)
        Dim REAP1 As Single
        Dim REAP2 As Single
        Dim REB1 As Single
        Dim REB2 As Single

        ret = "Y"
        XRET = 0
        ZRET = 0
        If X1 = X2 Then 'Vertikal
            XRET = X1
            ret = "1"
        Else
            REAP1 = (Z2 - Z1) / (X2 - X1)
            REB1 = Z1 - REAP1 * X1
        End If
        If X3 = X4 Then 'Vertikal
            If ret = "1" Then
                ret = "N"
            Else
                ret = "2"
                XRET = X3
            End If
        Else
            REAP2 = (Z4 - Z3) / (X4 - X3)
            REB2 = Z3 - REAP2 * X3
        End If
        ' Parallel lines are detected by exact slope equality, and only when neither line is
        ' vertical.
        If ret = "Y" And REAP1 = REAP2 Then 'Parallella
            ret = "N"
        End If
        If ret = "1" Then
            ZRET = REAP2 * XRET + REB2
            ret = "Y"
        ElseIf ret = "2" Then
            ZRET = REAP1 * XRET + REB1
            ret = "Y"
        ElseIf ret = "Y" Then
            XRET = (REB2 - REB1) / (REAP1 - REAP2)
            ZRET = REAP1 * XRET + REB1
        End If

    End Sub

End Class
