''' <summary>
''' Rotates x,z points between local and global axes, with both Single and Integer versions, and
''' finds the intersection point of two lines. TrnMat or TrnMatGrad must be called first to fill the
''' matrix that every transform method reads. The Integer versions convert to Single, apply the
''' Single transform, and round the result back with CInt.
''' </summary>
Public Class clsTrnKrd
    ''' <summary>
    ''' Only indices 1 to 3 are used; row 0 and column 0 stay zero.
    ''' </summary>
    Private m_TM As Double(,) = New Double(3, 3) {}

    Public Sub TrnMatGrad(ByVal grad As Single)
        Dim vinkel As Double
        ' Degrees are turned into radians.
        vinkel = grad * System.Math.PI / 180
        ' Cosine and sine form a unit vector, so the length computed in TrnMat is 1 for any angle.
        TrnMat(System.Math.Cos(vinkel), System.Math.Sin(vinkel))
    End Sub

    Public Sub TrnMat(ByVal dx As Single, ByVal dz As Single)

        Dim l As Double
        Dim i As Integer
        Dim j As Integer

        ' The direction is normalized by its length; dx = dz = 0 gives l = 0 and fills the matrix
        ' with NaN.
        l = System.Math.Sqrt(dx * dx + dz * dz)
        For j = 1 To 3
            For i = 1 To 3
                m_TM(i, j) = 0.0#
            Next i
        Next j
        ' For example, dx = 3 and dz = 4 give l = 5, so m_TM(1,1) = m_TM(2,2) = 0.8, m_TM(1,2) =
        ' 0.6 and m_TM(2,1) = -0.6.
        m_TM(1, 1) = dx / l
        m_TM(2, 2) = m_TM(1, 1)
        m_TM(1, 2) = dz / l
        m_TM(2, 1) = -m_TM(1, 2)
        m_TM(3, 3) = 1.0#
    End Sub

    Public Sub fTrnKrdGL(ByRef x As Single, ByRef z As Single)
        'Omformning local global
        Dim xt As Double

        ' The temporary xt holds the new x so that z is still computed from the original x; with
        ' the 3,4 matrix, (1,0) becomes (0.8,-0.6).
        xt = m_TM(1, 1) * x + m_TM(1, 2) * z
        z = CSng(m_TM(2, 1) * x + m_TM(2, 2) * z)
        x = CSng(xt)
    End Sub

    Public Sub fTrnKrdLG(ByRef x As Single, ByRef z As Single)
        'Omformning local global
        Dim xt As Double

        ' This uses the transposed matrix, which undoes fTrnKrdGL for a rotation; with the 3,4
        ' matrix, (0.8,-0.6) gives (0.64+0.36, 0.48-0.48) = (1,0).
        xt = m_TM(1, 1) * x + m_TM(2, 1) * z
        z = CSng(m_TM(1, 2) * x + m_TM(2, 2) * z)
        x = CSng(xt)
    End Sub

    Public Sub lTrnKrdGL(ByRef x As Integer, ByRef z As Integer)
        'omformning local global
        Dim xt As Single
        Dim zt As Single

        xt = x
        zt = z
        fTrnKrdGL(xt, zt)
        ' CInt rounds to the nearest integer, and exact halves go to the even integer.
        x = CInt(xt)
        z = CInt(zt)
    End Sub

    Public Sub lTrnKrdLG(ByRef x As Integer, ByRef z As Integer)
        'omformning local global
        Dim xt As Single
        Dim zt As Single

        xt = x
        zt = z
        fTrnKrdLG(xt, zt)
        x = CInt(xt)
        z = CInt(zt)
    End Sub

    'Denna rutin används för att rita pils-spetsarna till dimensionerna
    Public Sub Skar(ByVal X1 As Single, ByVal Z1 As Single, ByVal X2 As Single, ByVal Z2 As Single, ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, ByRef XRET As Single, ByRef ZRET As Single, ByRef ret As String)
        ' The second line through points 3 and 4 is handled the same way, and ret ends as "Y" when
        ' an intersection is found and "N" when it is not.
        Dim k1, k2, m1, m2 As Single

        ret = "Y"
        XRET = 0
        ZRET = 0

        ' A vertical first line has no slope, so x is fixed at X1 and ret "1" records that.
        If X1 = X2 Then
            XRET = X1
            ret = "1"
        Else
            k1 = (Z2 - Z1) / (X2 - X1)
            m1 = Z1 - k1 * X1
        End If
        If X3 = X4 Then
            ' If both lines are vertical there is no single intersection, and XRET and ZRET stay
            ' 0.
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
        ' Equal slopes mean parallel lines, so ret becomes "N".
        If ret = "Y" And k1 = k2 Then
            ret = "N"
        End If
        If ret = "1" Then
            ZRET = k2 * XRET + m2
            ret = "Y"
        ElseIf ret = "2" Then
            ZRET = k1 * XRET + m1
            ret = "Y"
        ElseIf ret = "Y" Then
            ' For example, (0,0)-(2,2) and (0,2)-(2,0) give k1 = 1, m1 = 0, k2 = -1 and m2 = 2, so
            ' XRET = 2/2 = 1 and ZRET = 1.
            XRET = (m2 - m1) / (k1 - k2)
            ZRET = k1 * XRET + m1
        End If

    End Sub

End Class
