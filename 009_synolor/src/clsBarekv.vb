''' <summary>
''' Bearing resistance from the general bearing capacity equation, with a depth term and a width
''' term only. Set all eight properties before qb; a zero bef, lef or Pz divides by zero.
''' </summary>
Public Class clsBarekv 'class för att beräkna bärighading 


    Private mgamma As Single 'egentyngd material 
    Private mfi_rad As Single ' fi_rad vinkel för detta material
    Private mPx As Single 'vinkelrätta lasten 
    Private mPz As Single 'tangentielal lasten 
    Private md As Single 'avständ från markytan till bottenplåt 
    Private mbef As Single 'effektivbredd 
    Private mlef As Single 'effektivlängd 
    Private mZgvy As Single 'avständ från markytan till grundvattenyta 

    ''*Faktorer som är oberoende av vad för material det är''
    Dim Nq As Single
    Dim ksiq As Single
    Dim dq As Single
    Dim sq As Single
    Dim iq As Single
    ''' <summary>
    ''' Ground and base inclination factors are fixed at 1, so they drop out of the products.
    ''' </summary>
    Const gq As Short = 1 'är alltid 1
    Const bq As Short = 1 'är alltid 1

    '' *Faktorer som är beroende av vad för material det är''
    Dim Ny As Single
    Dim ksiy As Single
    Dim dy As Single
    Dim sy As Single
    Dim iy As Single
    Const gy    As Short = 1 'är alltid 1
    Const by    As Short = 1 'är alltid 1
    ''*Variabler som egentligen ska beräknas*''
    Public WriteOnly Property gamma() As Single
        'egentyngd material 
        Set(ByVal Value As Single)
            mgamma = Value
        End Set
    End Property

    Public WriteOnly Property fi_rad() As Single
        'vinkel för detta material
        Set(ByVal Value As Single)
            mfi_rad = Value
        End Set
    End Property

    Public WriteOnly Property Px() As Single
        'vinkelrätta lasten 
        Set(ByVal Value As Single)
            mPx = Value
        End Set
    End Property

    Public WriteOnly Property Pz() As Single
        'tangentielal lasten 
        Set(ByVal Value As Single)
            mPz = Value
        End Set
    End Property

    Public WriteOnly Property d() As Single
        'avständ från markytan till bottenplåt 
        Set(ByVal Value As Single)
            md = Value
        End Set
    End Property

    Public WriteOnly Property bef() As Single
        'effektivbredd 
        Set(ByVal Value As Single)
            mbef = Value
        End Set
    End Property

    Public WriteOnly Property lef() As Single
        'effektivlängd 
        Set(ByVal Value As Single)
            mlef = Value
        End Set
    End Property

    Public WriteOnly Property Zgvy() As Single
        'avständ från markytan till grundvattenyta 
        Set(ByVal Value As Single)
            mZgvy = Value
        End Set
    End Property

    Public Function qb() As Single
        'kontroll av bärighet
        Dim q As Single


        ' fi_rad is in radians and must stay below pi/2, where sin reaches 1 and the denominator
        ' becomes zero.
        Nq = (1 + Math.Sin(mfi_rad)) / (1 - Math.Sin(mfi_rad)) * Math.Exp(Math.PI * Math.Tan(mfi_rad))
        Dim Nqc As Single

        Nqc = 0.08705 + 0.3231 * Math.Sin(2 * mfi_rad) - 0.04836 *
            ((Math.Sin(2 * mfi_rad)) ^ 2)

        Ny = Nqc * ((1 + Math.Sin(mfi_rad)) / (1 - Math.Sin(mfi_rad)) * Math.Exp(3 * Math.PI / 2 * Math.Tan(mfi_rad)) - 1)

        '********************************************************************
        dq = 1 + 0.35 * md / mbef

        ' The width term has no depth factor. Example for the depth term: d = 1, bef = 2 gives dq
        ' = 1.175.
        dy = 1

        '********************************************************************
        sq = 1 + 0.2 * mbef / mlef
        ' Example: bef/lef = 0.5 gives sq = 1.1 and sy = 0.8.
        sy = 1 - 0.4 * mbef / mlef

        '********************************************************************
        Dim iqs As Single

        iqs = (2 + mbef / mlef) / (1 + mbef / mlef)

        ' Px must not exceed Pz, because a negative base with a fractional power gives NaN.
        ' Example: bef = lef and Px/Pz = 0.2 give iqs = 1.5, iq ≈ 0.716 and iy ≈ 0.572.
        iq = (1 - mPx / mPz) ^ (iqs)
        iy = (1 - mPx / mPz) ^ (iqs + 1)

        '********************************************************************
        ksiq = dq * sq * iq * gq * bq
        ksiy = dy * sy * iy * gy * by


        '********************************************************************

        Dim gammadq As Single
        gammadq = mgamma * md

        ' Groundwater at exactly depth bef takes the reduced-weight branch; the depth term always
        ' uses the full gamma.
        If mZgvy > mbef Then

            ' In VB, 1 / 2 is floating division and gives 0.5.
            q = gammadq * Nq * ksiq + 1 / 2 * mgamma * mbef * Ny * ksiy
        Else
            q = gammadq * Nq * ksiq + 1 / 2 * (mgamma - 10) * mbef * Ny * ksiy
        End If

        qb = q

    End Function


End Class
