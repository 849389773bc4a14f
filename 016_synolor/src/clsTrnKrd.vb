Option Explicit On
''' <summary>
''' 2D rotation between global and local x-z axes. Arrays are 1-based, and row and column 0 are
''' unused.
''' </summary>
Public Class clsTrnKrd
    Dim m_TM(3, 3) As Double
    Public Sub TrnMatGrad(ByVal grad As Single)
        Dim rFI As Double
        rFI = grad * Math.PI / 180
        TrnMat(CSng(Math.Cos(rFI)), CSng(Math.Sin(rFI)))
    End Sub ' TrnMatGrad
    ''' <summary>
    ''' The direction is normalised, so only its angle matters: dx = 3, dz = 4 gives cos 0.6 and sin
    ''' 0.8.
    ''' </summary>
    Public Sub TrnMat(ByVal dx As Single, ByVal dz As Single)
        Dim l As Double
        Dim i As Integer
        Dim K As Integer

        l = Math.Sqrt(dx * dx + dz * dz)
        For K = 1 To 3
            For i = 1 To 3
                m_TM(i, K) = 0
            Next i
        Next K
        m_TM(1, 1) = dx / l
        m_TM(2, 2) = m_TM(1, 1)
        m_TM(1, 2) = dz / l
        m_TM(2, 1) = -m_TM(1, 2)
        m_TM(3, 3) = 1

    End Sub 'TrnMat
    Public Sub fTrnKrdGL(ByRef x As Single, ByRef Z As Single)
        'Input/output variables:
        'x coordinate in the global system (output as in the local)
        'z coordinate in the global system (output as in the local)
        Dim xL As Double
        ' x is held in xL because Z is overwritten before x is assigned.
        xL = m_TM(1, 1) * x + m_TM(1, 2) * Z
        Z = m_TM(2, 1) * x + m_TM(2, 2) * Z
        x = xL
    End Sub
    Public Sub fTrnKrdLG(ByRef x As Single, ByRef Z As Single)
        'Input/output variables:
        'x coordinate in the local system (output as in the global)
        'z coordinate in the local system (output as in the global)
        Dim xG As Double

        ' Uses the transpose, which undoes fTrnKrdGL because the matrix is a pure rotation.
        xG = m_TM(1, 1) * x + m_TM(2, 1) * Z
        Z = m_TM(1, 2) * x + m_TM(2, 2) * Z
        x = xG

    End Sub 'fTrnKrdLG

    ''' <summary>
    ''' Integers pass through Single and are rounded to the nearest whole number on return.
    ''' </summary>
    Public Sub lTrnKrdGL(ByRef x As Integer, ByRef Z As Integer)
        ' Input/output variables:
        ' x coordinate in the global system (output as in the local)
        ' z coordinate in the global system (output as in the local)
        Dim xx As Single
        Dim zz As Single

        xx = x
        zz = Z
        fTrnKrdGL(xx, zz)

        x = xx
        Z = zz
    End Sub 'lTrnKrdGL
    Public Sub lTrnKrdLG(ByRef x As Integer, ByRef Z As Integer)
        ' Input/output variables:
        ' x coordinate in the local system (output as in the global)
        ' z coordinate in the local system (output as in the global)
        Dim xx As Single
        Dim zz As Single

        xx = x
        zz = Z

        fTrnKrdLG(xx, zz)

        x = xx
        Z = zz
    End Sub ' lTrnKrdLG

    ''' <summary>
    ''' Lines are taken as infinite, not as segments. On return ret is only "Y" or "N", since "1"
    ''' and "2" are intermediate states. Lines (0,0)-(2,2) and (0,2)-(2,0) meet at (1,1).
    ''' </summary>
    Public Sub Skar(ByVal X1 As Single, ByVal Z1 As Single, ByVal X2 As Single, ByVal Z2 As Single, ByVal X3 As Single, ByVal Z3 As Single, ByVal X4 As Single, ByVal Z4 As Single, ByRef XRET As Single, ByRef ZRET As Single, ByRef ret As String)
        ' X1,Z1 = Startpunkt för linje 1
        ' X2,Z2 = Slutpunkt för linje 1
        ' X3,Z3 = Startpunkt för linje 2
        ' X4,Z4 = slutpunkt för linje 2
        ' XRET,ZRET = Skärningspunkt då ret="Y"
        ' ret = Y = skärningspunkt finns
        ' ret = 1 = Linje 1 vertikal 
        ' ret = 2 = Linje 2 vertikal
        ' ret = N = Linjerna är parallella 
        Dim K1 As Single
        Dim K2 As Single
        Dim M1 As Single
        Dim M2 As Single

        ret = "Y"
        XRET = 0
        ZRET = 0
        If X1 = X2 Then
            XRET = X1
            ret = "1"
        Else
            K1 = (Z2 - Z1) / (X2 - X1)
            M1 = Z1 - K1 * X1
        End If

        If X3 = X4 Then
            If ret = "1" Then
                ret = "N"
            Else
                ret = "2"
                XRET = X3
            End If
        Else
            K2 = (Z4 - Z3) / (X4 - X3)
            M2 = Z3 - K2 * X3
        End If

        ' Equal slopes mean parallel or coincident lines, and both give "N".
        If ret = "Y" And K1 = K2 Then
            ret = "N"
        End If

        If ret = "1" Then
            ZRET = K2 * XRET + M2
            ret = "Y"
        ElseIf ret = "2" Then
            ZRET = K1 * XRET + M1
            ret = "Y"
        ElseIf ret = "Y" Then
            XRET = (M2 - M1) / (K1 - K2)
            ZRET = K1 * XRET + M1
        End If

    End Sub

    Public Sub New()
        MyBase.New()
    End Sub



End Class
