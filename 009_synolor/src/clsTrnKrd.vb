''' <summary>
''' Holds one rotation in the x-z plane at a time; call TrnMat or TrnMatGrad before any transform.
''' </summary>
Public Class clsTrnKrd
    '*------------------------------------------------*
    '* Koordinattransformation mellan globalt och     *
    '* lokalt system samt skärning mellan två linjer  *
    '*------------------------------------------------*

    Private m_TM(3, 3) As Double 'Transformationsmatris

    Public Sub TrnMatGrad(ByVal grad As Single)
        Dim rad As Double

        rad = grad * Math.PI / 180
        ' Cosine and sine already form a unit vector, so TrnMat's normalisation leaves them
        ' unchanged.
        Call TrnMat(CSng(Math.Cos(rad)), CSng(Math.Sin(rad)))
    End Sub

    ''' <summary>
    ''' (dx, dz) is the direction of the local x axis; any length works, but a zero vector gives NaN
    ''' entries.
    ''' </summary>
    Public Sub TrnMat(ByVal dx As Single, ByVal dz As Single)
        Dim langd As Double
        Dim kol As Integer
        Dim rad As Integer

        langd = Math.Sqrt(dx * dx + dz * dz)

        For kol = 1 To 3
            For rad = 1 To 3
                m_TM(rad, kol) = 0
            Next
        Next

        ' Example: dx = 3, dz = 4 gives cos 0.6 and sin 0.8.
        m_TM(1, 1) = dx / langd
        m_TM(2, 2) = m_TM(1, 1)
        m_TM(1, 2) = dz / langd
        m_TM(2, 1) = -m_TM(1, 2)
        m_TM(3, 3) = 1
    End Sub

    Public Sub fTrnKrdGL(ByRef x As Single, ByRef z As Single)
        '* Global -> lokal
        Dim xt As Double

        ' The old x is still needed for z, so the new x waits in xt.
        xt = m_TM(1, 1) * x + m_TM(1, 2) * z
        z = CSng(m_TM(2, 1) * x + m_TM(2, 2) * z)
        x = CSng(xt)
    End Sub

    Public Sub fTrnKrdLG(ByRef x As Single, ByRef z As Single)
        '* Lokal -> global
        Dim xt As Double

        ' Uses the transpose, which undoes the rotation because the matrix is orthonormal.
        xt = m_TM(1, 1) * x + m_TM(2, 1) * z
        z = CSng(m_TM(1, 2) * x + m_TM(2, 2) * z)
        x = CSng(xt)
    End Sub

    Public Sub lTrnKrdGL(ByRef x As Integer, ByRef z As Integer)
        Dim fx As Single = x
        Dim fz As Single = z

        Call fTrnKrdGL(fx, fz)
        ' CInt rounds to the nearest integer, with halves going to the even one.
        x = CInt(fx)
        z = CInt(fz)
    End Sub

    Public Sub lTrnKrdLG(ByRef x As Integer, ByRef z As Integer)
        Dim fx As Single = x
        Dim fz As Single = z

        Call fTrnKrdLG(fx, fz)
        x = CInt(fx)
        z = CInt(fz)
    End Sub

    ''' <summary>
    ''' ret ends as "Y" with the point in XRET, ZRET, or as "N" for parallel lines, including two
    ''' vertical or coincident ones.
    ''' </summary>
    Public Sub Skar(ByVal X1 As Single, ByVal Z1 As Single, ByVal X2 As Single, ByVal Z2 As Single, ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, ByRef XRET As Single, ByRef ZRET As Single, ByRef ret As String)
        '* Skärningspunkt mellan linjen 1-2 och linjen 3-4
        Dim k1 As Single
        Dim k2 As Single
        Dim m1 As Single
        Dim m2 As Single

        ret = "Y"
        XRET = 0
        ZRET = 0

        ' A vertical line has no slope; its x is fixed and z comes from the other line.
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
            ' Example: (0,0)-(2,2) and (0,2)-(2,0) give k1 = 1, m1 = 0, k2 = -1, m2 = 2, so the
            ' point is (1, 1).
            XRET = (m2 - m1) / (k1 - k2)
            ZRET = k1 * XRET + m1
        End If
    End Sub

End Class
