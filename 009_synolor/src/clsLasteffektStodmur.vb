Imports System.Windows.Forms
''' <summary>
''' Section forces for one load case at a time: set Last, the load and geometry values, and
''' Genx/Genz, then call Calc. Indices 0 to 4 are wall sections along z, and 5 to 9 are base-slab
''' sections along x.
''' </summary>
Public Class clsLasteffektStodMur
    '**************************************************************
    '*  *Spänningar och snittkrafter i x och z-plan *
    ' * *Moment i Mur f(z) och MEdy   *
    ' * *tyngd av jordfyllningen är inklusive i lastberäkningen *
    '**************************************************************
    'Resultatmatrisen sparas med följande kolumner
    'Postnr,Normalkraft, Momant, Tvärkraft
    '**************************************************************

    'Alla värden för lasteffekten samlas i dessa matriser
    Private mNEd() As Single
    Private mMEd() As Single
    Private mVEd() As Single

    ''' <summary>
    ''' Resultants of the current load case; every Calc branch assigns them outright rather than
    ''' adding to them.
    ''' </summary>
    Private mPEdx, mPEdz, mMEdy As Single 'Summa av störskrafter i ortogonla plan


    Private mq1, mq2 As Single 'Erhållet värde från zon definitionen
    Private mQz As Single
    Private mx1, mx2 As Single ',erhållet värde från zon definitionen
    Private mxm, mxtass As Single
    Private mtpx, mz1, mz2 As Single

    Private mCurrentSnitt As enumSnitt

    ''' <summary>
    ''' Only entries 5 to 9 are used, and Genx fills them.
    ''' </summary>
    Private mx() As Single   'Storlek muren+ bottenplåten  

    ''' <summary>
    ''' Five wall section coordinates, filled by Genz.
    ''' </summary>
    Private mz() As Single    'Muren

    Private meLast As enumLaster  'Lasten som ska beräknas 

    Private Sub Class_Initialize_Renamed()

        Dim i As enumSnitt        '*Initieringar


        For i = enumSnitt.eSnitt_mur_100 To 9
            mNEd(i) = 0
            mMEd(i) = 0
            mVEd(i) = 0
        Next


        '* initierar summapåverkningar. Dessa körs ofta av en användare som flera gånger beräkningar
        '* om på o samma last inför t ex olika lastsituationer, varwirà dessa summapåverkningar alltid
        '* läggs till 

        mPEdx = 0
        mPEdz = 0
        mMEdy = 0
    End Sub

    ''' <summary>
    ''' The arrays are sized before Class_Initialize_Renamed, which writes into them.
    ''' </summary>
    Public Sub New()
        ReDim mNEd(9)
        ReDim mMEd(9)
        ReDim mVEd(9)
        mx = New Single(9) {}
        mz = New Single(4) {}
        Call Class_Initialize_Renamed()
    End Sub

    Public WriteOnly Property CurrentSnitt() As enumSnitt
        Set(ByVal Value As enumSnitt)
            mCurrentSnitt = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads mz for wall sections and mx for the rest, so wall section values must lie between 0
    ''' and 4.
    ''' </summary>
    Public ReadOnly Property Krd() As Single
        Get

            Select Case mCurrentSnitt
                Case enumSnitt.eSnitt_mur_0, enumSnitt.eSnitt_mur_25, enumSnitt.eSnitt_mur_50, enumSnitt.eSnitt_mur_75, enumSnitt.eSnitt_mur_100
                    Krd = mz(mCurrentSnitt)
                Case Else
                    Krd = mx(mCurrentSnitt)
            End Select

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

    ''' <summary>
    ''' Selects the case that Calc evaluates.
    ''' </summary>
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

    Public WriteOnly Property Qz() As Single
        Set(ByVal Value As Single)
            mQz = Value
        End Set
    End Property

    Public WriteOnly Property X1() As Single
        Set(ByVal Value As Single)
            mx1 = Value
        End Set
    End Property

    Public WriteOnly Property X2() As Single
        Set(ByVal Value As Single)
            mx2 = Value
        End Set
    End Property

    Public WriteOnly Property xm() As Single
        Set(ByVal Value As Single)
            mxm = Value
        End Set
    End Property

    Public WriteOnly Property xtass() As Single
        Set(ByVal Value As Single)
            mxtass = Value
        End Set
    End Property

    Public WriteOnly Property Z1() As Single
        Set(ByVal Value As Single)
            mz1 = Value
        End Set
    End Property

    Public WriteOnly Property Z2() As Single
        Set(ByVal Value As Single)
            mz2 = Value
        End Set
    End Property

    Public WriteOnly Property tpx() As Single
        Set(ByVal Value As Single)
            mtpx = Value
        End Set
    End Property

    Public ReadOnly Property NEd_mur_0() As Single
        '* moment, tvärkraft, normalkraft i Mur och 0-snitten i bottenplåten
        Get
            NEd_mur_0 = mNEd(enumSnitt.eSnitt_mur_0)
        End Get
    End Property

    Public ReadOnly Property MEd_mur_0() As Single
        Get
            MEd_mur_0 = mMEd(enumSnitt.eSnitt_mur_0)
        End Get
    End Property

    Public ReadOnly Property VEd_mur_0() As Single
        Get
            VEd_mur_0 = mVEd(enumSnitt.eSnitt_mur_0)
        End Get
    End Property

    Public ReadOnly Property NEd_bpl_0() As Single
        Get
            NEd_bpl_0 = mNEd(enumSnitt.eSnitt_bpl_0)

        End Get
    End Property

    Public ReadOnly Property MEd_bpl_0() As Single
        Get
            MEd_bpl_0 = mMEd(enumSnitt.eSnitt_bpl_0)
        End Get
    End Property

    Public Overloads ReadOnly Property VEd_bpl_0() _
    As Single
        Get
            VEd_bpl_0 = mVEd(enumSnitt.eSnitt_bpl_0)
        End Get
    End Property

    Public ReadOnly Property PEdx() As Single
        Get
            PEdx = mPEdx
        End Get
    End Property

    Public ReadOnly Property PEdz() As Single
        Get
            PEdz = mPEdz
        End Get
    End Property

    Public ReadOnly Property MEdy() As Single
        Get
            MEdy = mMEdy
        End Get
    End Property

    ''' <summary>
    ''' Five equally spaced points from xbeg to xend; for example, 0 and 4 give 0, 1, 2, 3, 4.
    ''' </summary>
    Public Sub Genx(ByVal xbeg As Single, ByVal xend As Single)
        'Bottenplåtens egen
        mx(5) = xbeg      ' Start
        '0,25 steg 
        mx(6) = xbeg + (xend - xbeg) * 0.25
        ' 2-steget i bottenplåten 
        mx(7) = xbeg + (xend - xbeg) * 0.5
        '0,75 steg 
        mx(8) = xbeg + (xend - xbeg) * 0.75
        ' 3-steget i bottenplåten 
        mx(9) = xend 'Slutet 

    End Sub

    ''' <summary>
    ''' Same spacing for the wall along z; zbeg and zend are used as given, in either order.
    ''' </summary>
    Public Sub Genz(ByVal zbeg As Single, ByVal zend As Single)

        'Murens egen 
        mz(0) = zbeg  '0-steget
        '1-steget  0,25 steg 
        mz(1) = zbeg + (zend - zbeg) * 0.25
        '2-steget 
        mz(2) = zbeg + (zend - zbeg) * 0.5

        '3-steget 0,75 steg 
        mz(3) = zbeg + (zend - zbeg) * 0.75
        mz(4) = zend ' Slutet 
    End Sub

    ''' <summary>
    ''' Each case writes only the entries it names; any section value not written keeps its result
    ''' from the previous load case.
    ''' </summary>
    Public Sub Calc()

        '***************************************************
        ' * Normalkraftens funktion för egentyngd och jordfyllning om den ligger på bottenplåt (x-led)
        '***************************************************
        Dim q As Single     '+ Jordfyllning bottenplåt

        Select Case meLast
            ' Trapezoidal load from q1 to q2 between x1 and x2, plus q2 over the tass. Sections at
            ' or beyond x2 are not written, and mx2 = mx1 divides by zero. Example: q1 = 20, q2 =
            ' 10, x2 − x1 = 3, xtass = 1 gives PEdz = 45 + 10 = 55.
            Case enumLaster.eEgentyngd_bpl

                '*Med normalkraft

                For i As enumSnitt = enumSnitt.eSnitt_bpl_0 To 9
                    mNEd(i) = 0
                    '* Moment och tvärkraft i x-led för egentyngd och jordtryck egentyngd/jordtryck

                    If mx2 > mx(i) Then

                        ' q equals q1 at x = 0 and q2 at x = x2 − x1.
                        q = mq1 + (mq2 - mq1) * mx(i) / (mx2 - mx1)

                        ' Example: q1 = q2 = 10, x2 = 4 and a section at x = 1 give q = 10, M =
                        ' −45, V = 30.
                        mMEd(i) = (-(q - mq2) * (mx2 - mx(i)) ^ 2) / 6 - (mq2 * (mx2 - mx(i)) ^ 2) / 2
                        mVEd(i) = (q - mq2) * (mx2 - mx(i)) / 2 + mq2 * (mx2 - mx(i))
                    End If
                Next


                '*tp skjuvkraften 
                mPEdx = 0 'Punktlasten i x-led
                'Z-led
                mPEdz = (mq1 + mq2) / 2 * (mx2 - mx1) + mq2 * mxtass
                '*MEdy i Mur f(z) och i bottenplåten (x-led)
                mMEdy = -(mq1 - mq2) / 2 * (mx2 - mx1) * (mxm + (mx2 - mx1) * 1 / 3) - mq2 * (mx2 - mx1) * (mxm + (mx2 - mx1) / 2) + mq2 * mxtass * (mxtass / 2 - mxm)
            ' Same section formulas as the slab self-weight; NEd is cleared first.
            Case enumLaster.eEgentyngd_jord
                '*Utan normalkraft
                For i As enumSnitt = enumSnitt.eSnitt_bpl_0 To 9
                    mNEd(i) = 0
                Next

                For j As enumSnitt = enumSnitt.eSnitt_bpl_0 To 9
                    '* Moment och tvärkraft i x-led för egentyngd och jordtryck egentyngd/jordtryck=:


                    If mx2 > mx(j) Then

                        q = mq1 + (mq2 - mq1) * mx(j) / (mx2 - mx1)

                        mMEd(j) = (-(q - mq2) * (mx2 - mx(j)) ^ 2) / 6 - (mq2 * (mx2 - mx(j)) ^ 2) / 2
                        mVEd(j) = (q - mq2) * (mx2 - mx(j)) / 2 + mq2 * (mx2 - mx(j))
                    End If
                Next


                '* tp skjuvkraften
                mPEdx = 0 'Punktlasten i x-led 
                ' No tass term in this case.
                mPEdz = (mq1 + mq2) / 2 * (mx2 - mx1) 'Z-led
                '*MEdy i Mur f(z) och i bottenplåten (x-led)
                mMEdy = -(mq1 - mq2) / 2 * (mx2 - mx1) * (mxm + (mx2 - mx1) * 2 / 3) - mq2 * (mx2 - mx1) * (mxm + (mx2 - mx1) / 2)
            ' Uniform q1 only; q2 is ignored. Example: q1 = 10, x1 = 0, x2 = 4 gives PEdz = 40 and
            ' MEdy = −80.
            Case enumLaster.eOverlast_bpl, enumLaster.eGrundtryck
                'Här används bara q1 = q2
                'OVERLAST PÅ BOTTENPLÅT 
                'exlusive grundtryck Overlast, '(grundtryck utan tyngd av uppfyllningsjordd)
                '*NEd = 0
                For k As enumSnitt = enumSnitt.eSnitt_bpl_0 To 9
                    mNEd(k) = 0

                    If mx2 > mx(k) Then
                        mMEd(k) = (-(mq1) * (mx2 - mx(k)) ^ 2 / 2)
                        mVEd(k) = (mq1) * (mx2 - mx(k))
                    End If
                Next


                '* tp skjuvkraften 
                mPEdx = 0 'Punktlasten i x-led 
                mPEdz = (mq1) * (mx2 - mx1) 'Z-led
                '* MEdy i Mur f(z) och i bottenplåten (x-led)
                mMEdy = -(mPEdz * (mx1 + (mx2 - mx1) / 2))
            ' Resultant only, so the section arrays keep their previous values. The resultant acts
            ' two thirds of the way from x1 to x2.
            Case enumLaster.eEgentyngd_jord_kil

                mPEdx = 0
                mPEdz = (mq1 + mq2) / 2 * (mx2 - mx1)
                mMEdy = -mPEdz * (mx1 + (mx2 - mx1) * 2 / 3)
            ' Only NEd is written for the wall; MEd and VEd keep earlier values. MEdy is the
            ' vertical resultant times the lever arm tpx.
            Case enumLaster.eEgentyngd_mur
                '*Muren i z -led, NEd = (g1*h1+g2*h2+..)*(|z|)
                '*lasteffekt f(z) i Mur f(z) och i bottenplåten (x-led)
                For j As enumSnitt = enumSnitt.eSnitt_mur_100 To 4

                    '*moment, snittkraft f(z) Mur
                    'Zon
                    q = mq1 + (mq2 - mq1) * mz(j) / (mz2 - mz1)

                    ' Example: q1 = q2 = 25 at z = 2 gives NEd = −50; mz2 = mz1 divides by zero.
                    mNEd(j) = -((q + mq1) / 2) * mz(j)

                Next

                '*Händer inget om q1=q2

                '*tp skjuvkraften är 0 men
                mPEdx = 0
                mPEdz = (mq1 + mq2) / 2 * (mz2 - mz1)
                '*MEdy i Mur f(z) och i bottenplåten (x-led)
                mMEdy = mPEdz * mtpx
                '**********************************************
            Case enumLaster.eNyttig_last_mur
                'Nyttiglast 
                'q1=q2
                For k As enumSnitt = enumSnitt.eSnitt_mur_100 To 4
                    ' The same −Qz at every wall section, independent of z, with no moment.
                    mNEd(k) = -mQz
                Next

                mPEdx = 0
                'Z-led
                mPEdz = mQz
                mMEdy = 0

            ' Uniform horizontal q1 on the wall. Example: q1 = 5 at z = 2 gives M = −10 and V =
            ' 10. The resultant q1·(z2 − z1) acts at half the height.
            Case enumLaster.eOverlast_mur
                For k As enumSnitt = enumSnitt.eSnitt_mur_100 To 4
                    mNEd(k) = 0 'Normalkrafter
                    '*moment och snittkraft Mur
                    mMEd(k) = -(mq1 * mz(k) * mz(k)) / 2
                    mVEd(k) = mq1 * mz(k)
                Next


                mPEdx = mq1 * (mz2 - mz1)
                mPEdz = 0

                mMEdy = mPEdx * (mz2 - mz1) / 2
            ' Pressure grows linearly along z. Example: q1 = 0, q2 = 30, z1 = 0, z2 = 3 and a
            ' section at z = 3 give q = 30, V = 45, M = −45; then PEdx = 45 and MEdy = 45, acting
            ' at one third of the height.
            Case enumLaster.eJordtryck

                '*Med normalkraften
                For j As enumSnitt = enumSnitt.eSnitt_mur_100 To 4

                    'Zon
                    q = mq1 + (mq2 - mq1) * mz(j) / (mz2 - mz1)


                    ' Earth pressure gives no normal force in the wall.
                    mNEd(j) = 0
                    mMEd(j) = (-(q * mz(j) / 2) * mz(j) / 3)
                    mVEd(j) = q * mz(j) / 2
                Next

                mPEdx = (mq1 + mq2) / 2 * (mz2 - mz1)
                mPEdz = 0
                mMEdy = mPEdx * (mz2 - mz1) / 3
        End Select

    End Sub

End Class
