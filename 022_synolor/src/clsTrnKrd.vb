' Holds a 2-D rotation in a 3×3 matrix, indexed 1 to 3, and uses it to convert points between a
' global and a local x–z system; it also offers a line-intersection helper. TrnMat or TrnMatGrad
' must run first, because until then the matrix is all zeros and every transform returns (0, 0).
Option Strict Off
Option Explicit On

Public Class clsTrnKrd

    Private m_TM(,) As Double

    Public Sub New()
        ReDim m_TM(3, 3)
    End Sub

    Public Sub TrnMatGrad(ByVal grad As Single)

        Dim r As Double

        r = grad * Math.PI / 180.0#
        Call TrnMat(Math.Cos(r), Math.Sin(r))

    End Sub

    Public Sub TrnMat(ByVal dx As Single, ByVal dz As Single)

        Dim L As Double
        Dim i As Integer, j As Integer

        ' The direction (dx, dz) is normalized, so only its angle matters. Row 1 is the unit
        ' direction and row 2 its perpendicular.
        L = Math.Sqrt(dx * dx + dz * dz)
        For j = 1 To 3
            For i = 1 To 3
                m_TM(i, j) = 0.0#
            Next i
        Next j
        m_TM(1, 1) = dx / L
        m_TM(2, 2) = m_TM(1, 1)
        m_TM(1, 2) = dz / L
        m_TM(2, 1) = -m_TM(1, 2)
        m_TM(3, 3) = 1.0#

    End Sub

    Public Sub fTrnKrdGL(ByRef x As Single, ByRef z As Single)

        Dim xt As Double

        ' Global to local multiplies by the matrix, and the new x goes into a temporary so the old
        ' x is still used for z. Example: after TrnMatGrad(90), (1, 0) becomes about (0, −1).
        xt = m_TM(1, 1) * x + m_TM(1, 2) * z
        z = m_TM(2, 1) * x + m_TM(2, 2) * z
        x = xt

    End Sub

    Public Sub fTrnKrdLG(ByRef x As Single, ByRef z As Single)

        Dim xt As Double

        ' Uses the transpose, which undoes fTrnKrdGL because the matrix is a rotation.
        xt = m_TM(1, 1) * x + m_TM(2, 1) * z
        z = m_TM(1, 2) * x + m_TM(2, 2) * z
        x = xt

    End Sub

    Public Sub lTrnKrdGL(ByRef x As Integer, ByRef z As Integer)

        Dim xf As Single, zf As Single

        ' The integers pass through Single and are converted back on assignment, so results are
        ' rounded to whole numbers.
        xf = x
        zf = z
        Call fTrnKrdGL(xf, zf)
        x = xf
        z = zf

    End Sub

    Public Sub lTrnKrdLG(ByRef x As Integer, ByRef z As Integer)

        Dim xf As Single, zf As Single

        xf = x
        zf = z
        Call fTrnKrdLG(xf, zf)
        x = xf
        z = zf

    End Sub

    Public Sub Skar(ByVal X1 As Single, ByVal Z1 As Single, ByVal X2 As Single, ByVal Z2 As Single, ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, ByRef XRET As Single, ByRef ZRET As Single, ByRef ret As String)

        Dim k1 As Single, k2 As Single, m1 As Single, m2 As Single

        ' ret ends as "Y" with the crossing in XRET and ZRET, or as "N" for parallel lines; "1"
        ' and "2" mark a vertical first or second line during the calculation. Example:
        ' (0,0)–(2,2) and (0,2)–(2,0) give k1 = 1, m1 = 0, k2 = −1 and m2 = 2, so XRET = 1 and
        ' ZRET = 1.
        ret = "Y"
        XRET = 0.0#
        ZRET = 0.0#
        If X1 = X2 Then
            XRET = X1
            ret = "1"
        Else
            k1 = (Z2 - Z1) / (X2 - X1)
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
        If ret = "Y" And k1 = k2 Then ret = "N"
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
