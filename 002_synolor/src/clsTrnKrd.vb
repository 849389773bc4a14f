' Holds one 2D rotation matrix and applies it to coordinate pairs. TrnMat or TrnMatGrad must run
' first, because until then the matrix is all zeros and every transform returns (0, 0). The Single
' methods rotate in place by the matrix or its transpose, and the Integer methods round their
' results. Skar is the same line intersection as in caeMath and does not use the matrix.
Option Strict Off
Option Explicit On
Public Class clsTrnKrd
    ''' <summary>
    ''' Declared 0..3 in each dimension; only indices 1..3 are used, as in caeMath.TRNMAT.
    ''' </summary>
    Dim m_TM(3, 3) As Double
    
    ''' <summary>
    ''' Builds the matrix from an angle: grad = 30 uses the unit vector (cos 30°, sin 30°), so the
    ''' length is 1.
    ''' </summary>
    Public Sub TrnMatGrad(ByVal grad As Single)
        Dim rad As Double
        rad = grad * System.Math.PI / 180
        TrnMat(System.Math.Cos(rad), System.Math.Sin(rad))
    End Sub
    ''' <summary>
    ''' Same layout as caeMath.TRNMAT but in Double, and the length is not returned; a zero vector
    ''' leaves NaN entries.
    ''' </summary>
    Public Sub TrnMat(ByVal dx As Single, ByVal dz As Single)
        Dim L As Double
        L = System.Math.Sqrt(dx * dx + dz * dz)
        Dim i As Integer
        Dim J As Integer
        For J = 1 To 3
            For i = 1 To 3
                m_TM(i, J) = 0.0#
            Next i
        Next J
        m_TM(1, 1) = dx / L
        m_TM(2, 2) = m_TM(1, 1)
        m_TM(1, 2) = dz / L
        m_TM(2, 1) = -m_TM(1, 2)
        m_TM(3, 3) = 1.0#
    End Sub

    ''' <summary>
    ''' Applies the matrix itself: after TrnMat(3, 4), the point (3, 4) becomes (5, 0).
    ''' </summary>
    Public Sub fTrnKrdGL(ByRef x As Single, ByRef z As Single)
        Dim XTMP As Double
        XTMP = m_TM(1, 1) * x + m_TM(1, 2) * z
        z = m_TM(2, 1) * x + m_TM(2, 2) * z
        x = XTMP
    End Sub
    ''' <summary>
    ''' Applies the transpose, which reverses fTrnKrdGL for a rotation: (5, 0) goes back to (3, 4).
    ''' </summary>
    Public Sub fTrnKrdLG(ByRef x As Single, ByRef z As Single)
        Dim XTMP As Double
        XTMP = m_TM(1, 1) * x + m_TM(2, 1) * z
        z = m_TM(1, 2) * x + m_TM(2, 2) * z
        x = XTMP
    End Sub
    ''' <summary>
    ''' Rounds through CInt, so halves go to the even integer, and a transform there and back can
    ''' shift a point by one unit.
    ''' </summary>
    Public Sub lTrnKrdGL(ByRef x As Integer, ByRef z As Integer)

        Dim XTMP As Single
        Dim ZTMP As Single

        XTMP = x
        ZTMP = z

        Call fTrnKrdGL(XTMP, ZTMP)

        x = CInt(XTMP)
        z = CInt(ZTMP)

    End Sub
    Public Sub lTrnKrdLG(ByRef x As Integer, ByRef z As Integer)

        Dim XTMP As Single
        Dim ZTMP As Single

        XTMP = x
        ZTMP = z

        Call fTrnKrdLG(XTMP, ZTMP)

        x = CInt(XTMP)
        z = CInt(ZTMP)

    End Sub

    Public Sub Skar(ByVal X1 As Single, ByVal Z1 As Single, ByVal x2 As Single,
                    ByVal Z2 As Single, ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single,
                    ByVal Z4 As Single, ByRef XRET As Single, ByRef ZRET As Single, ByRef ret As String)

        '* Returparameter för ret:
        '*  "Y"  Linjerna skär varandra.
        '*  "1"  Linjerna skär varandra i (xret,zret).
        '*  "2"  Linjerna skär varandra i (xret,zret).
        '*  "N"  Linjerna är parallella, eller en eller båda linjerna är ej begränsande,
        '*       eller en eller båda linjernas ändpunkter sammanfaller (oändlig skärning).
        '*
        Dim k1 As Single

        Dim k2 As Single

        Dim m1 As Single

        Dim m2 As Single

        ret = "Y"
        XRET = 0
        ZRET = 0
        '* Bestäm linjernas riktningskoefficient.
        '*
        If X1 = x2 Then
            XRET = X1
            ret = "1"
        Else
            k1 = (Z2 - Z1) / (x2 - X1)
            m1 = Z1 - k1 * X1
        End If
        If X3 = X4 Then
            If ret = "1" Then
                ret = "N"
            Else
                ret = "2"
                XRET = X3
            End If
        Else
            k2 = (Z4 - Z3) / (X4 - X3)
            m2 = Z3 - k2 * X3
        End If
        If ret = "Y" And k1 = k2 Then
            ret = "N"
        End If
        '*
        If ret = "1" Then
            ZRET = k2 * XRET + m2
            ret = "Y"
        ElseIf ret = "2" Then
            ZRET = k1 * XRET + m1
            ret = "Y"
        ElseIf ret = "Y" Then
            XRET = (m2 - m1) / (k1 - k2)
            ZRET = k1 * XRET + m1
        End If
    End Sub

End Class
