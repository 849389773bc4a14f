''' <summary>
''' Computes normal force, bending moment and shear at ten sections of a base plate for a uniform
''' line load over one cantilevered stretch. Genx first places the ten section positions, and the
''' setters supply the load intensity q1, the loaded range x1 to x2, the side and the load kind.
''' Calc then fills the three result arrays. Results are read one section at a time: set
''' CurrentSnitt, then read Krd, NEd, MEd or VEd, which all index by that shared value.
''' </summary>
Public Class clsLasteffektGrundplatta
    Private mq1 As Single
    Private mq2 As Single
    Private mx1 As Single
    Private mx2 As Single
    Private mz1 As Single
    Private mz2 As Single
    Private mbLeft As Boolean
    ''' <summary>
    ''' Index 0 to 9 shared by every getter; a value outside that range makes them throw.
    ''' </summary>
    Private mCurrentSnitt As enumSnitt
    Private mNEd() As Single
    Private mMEd() As Single
    Private mVEd() As Single
    ''' <summary>
    ''' Section positions written by Genx, indexed like the three result arrays.
    ''' </summary>
    Private Mx() As Single
    Private meLast As enumLaster


    ''' <summary>
    ''' Relies on the constructor having sized the arrays first; otherwise the indexing would fail
    ''' on Nothing.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        For i As enumSnitt = 0 To 9
            mNEd(i) = 0 : mMEd(i) = 0 : mVEd(i) = 0
        Next i
    End Sub

    Public Sub New()
        MyBase.New()
        ReDim mNEd(9) : ReDim mMEd(9) : ReDim mVEd(9) : ReDim Mx(9)

        Class_Initialize_Renamed()


    End Sub

    Public WriteOnly Property CurrentSnitt() As enumSnitt
        Set(ByVal Value As enumSnitt)
            mCurrentSnitt = Value
        End Set
    End Property


    Public WriteOnly Property Left() As Boolean
        Set(ByVal Value As Boolean)
            mbLeft = Value
        End Set
    End Property


    Public ReadOnly Property Krd() As Single
        Get
            ' Returns a position, not a force: the x coordinate of the current section as laid out
            ' by Genx.
            Krd = Mx(mCurrentSnitt)
        End Get
    End Property

    Public ReadOnly Property NEd() As Single
        Get
            NEd = mNEd(mCurrentSnitt)
        End Get
    End Property

    Public ReadOnly Property MEd() As Single
        Get
            MEd = mMEd(mCurrentSnitt)
        End Get
    End Property
    Public ReadOnly Property VEd() As Single
        Get
            VEd = mVEd(mCurrentSnitt)
        End Get
    End Property
    Public Property Last() As enumLaster
        Get
            Last = meLast
        End Get
        Set(ByVal Value As enumLaster)
            meLast = Value
        End Set
    End Property
    Public WriteOnly Property q1() As Single
        Set(ByVal Value As Single)
            mq1 = Value
        End Set
    End Property
    Public WriteOnly Property q2() As Single
        Set(ByVal Value As Single)
            mq2 = Value
        End Set
    End Property

    Public WriteOnly Property x1() As Single
        Set(ByVal Value As Single)
            mx1 = Value
        End Set
    End Property
    Public WriteOnly Property x2() As Single
        Set(ByVal Value As Single)
            mx2 = Value
        End Set
    End Property


    Public WriteOnly Property z1() As Single
        Set(ByVal Value As Single)
            mz1 = Value
        End Set
    End Property
    Public WriteOnly Property z2() As Single
        Set(ByVal Value As Single)
            mz2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Compares the left overhang xleft - xbeg with the right overhang xend - xright and puts more
    ''' sections on the longer side; the overhangs count as equal when they differ by less than 0.1.
    ''' Example: xbeg 0, xleft 2, xright 3, xend 4 gives overhangs 2 and 1, so the second branch
    ''' yields 0, 0.4, 0.8, 1.2, 1.6, 1.8, 2, 3, 3.5, 4.
    ''' </summary>
    Public Sub Genx(ByVal xbeg As Single, ByVal xleft As Single, ByVal xright As Single, ByVal xend As Single)

        'Justerad så att Mx(j) samvarierar med Mx(j) i Kraftstod.
        If Math.Abs(xleft - xbeg - (xend - xright)) < 0.1 Then
            Mx(0) = xbeg
            Mx(1) = xbeg + (xleft - xbeg) * 0.4
            Mx(2) = xbeg + (xleft - xbeg) * 0.6
            Mx(3) = xbeg + (xleft - xbeg) * 0.7
            Mx(4) = xleft
            Mx(5) = xright
            Mx(6) = xright + (xend - xright) * 0.2
            Mx(7) = xright + (xend - xright) * 0.4
            Mx(8) = xright + (xend - xright) * 0.6
            Mx(9) = xend
        ElseIf xleft - xbeg > xend - xright Then
            Mx(0) = xbeg
            Mx(1) = xbeg + (xleft - xbeg) * 0.2
            Mx(2) = xbeg + (xleft - xbeg) * 0.4
            Mx(3) = xbeg + (xleft - xbeg) * 0.6
            Mx(4) = xbeg + (xleft - xbeg) * 0.8
            Mx(5) = xbeg + (xleft - xbeg) * 0.9
            Mx(6) = xleft
            Mx(7) = xright
            Mx(8) = (xright + xend) / 2
            Mx(9) = xend
        Else
            Mx(0) = xbeg
            Mx(1) = (xbeg + xleft) / 2
            Mx(2) = xleft
            Mx(3) = xright
            Mx(4) = xright + (xend - xright) * 0.1
            Mx(5) = xright + (xend - xright) * 0.2
            Mx(6) = xright + (xend - xright) * 0.4
            Mx(7) = xright + (xend - xright) * 0.6
            Mx(8) = xright + (xend - xright) * 0.8
            Mx(9) = xend
        End If

    End Sub


    ''' <summary>
    ''' Only the four listed load kinds are computed; any other kind returns at once and leaves all
    ''' three arrays unchanged.
    ''' </summary>
    Public Sub Calc()
        Select Case meLast
            Case enumLaster.eEgentyngd_bpl, enumLaster.eEgentyngd_jord, enumLaster.eOverlast_bpl, enumLaster.eGrundtryck
            Case Else
                Exit Sub
        End Select

        ' With Left set, the lever arm is measured from x1, otherwise from x2. For example, q1 =
        ' 10, x1 = 0 and a section at 2 give MEd = -10*4/2 = -20 and VEd = 20.
        If mbLeft Then
            For i As enumSnitt = 0 To 9
                mNEd(i) = 0

                ' The 0.001 margin keeps sections lying exactly on x1 or x2 inside despite
                ' rounding. Sections outside keep their earlier moment and shear, while NEd is
                ' reset for every section.
                If mx1 - 0.001 < Mx(i) And Mx(i) < mx2 + 0.001 Then
                    mMEd(i) = -mq1 * ((Mx(i) - mx1) ^ 2) / 2
                    mVEd(i) = mq1 * (Mx(i) - mx1)
                End If

            Next i

        Else
            For i As enumSnitt = 0 To 9
                mNEd(i) = 0

                ' The lever arm is mx2 - Mx(i), so the moment is zero at x2 and grows in size
                ' towards x1.
                If mx1 - 0.001 < Mx(i) And Mx(i) < mx2 + 0.001 Then
                    mMEd(i) = -mq1 * ((mx2 - Mx(i)) ^ 2) / 2
                    mVEd(i) = mq1 * (mx2 - Mx(i))
                End If

            Next i

        End If

    End Sub
End Class
