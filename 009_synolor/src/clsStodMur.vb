' Builds the load cases acting on a wall stem standing on a base plate, combines them with
' per-case EQU, ULS and SLS factors, and derives from them the foundation resultant, eccentricity,
' effective width and ground pressure, plus section forces at the wall and plate sections. Calc
' fills the shared Laster, factor and text arrays and sets mAntalLaster. The ground-pressure
' routines, SnittkrafterSkapa, ListaKrafter and ConcreteDesigner all read those arrays, so Calc
' (or Update) must run first. SnittkrafterSkapa adds one more load in the slot just past the
' counted cases. Inputs are synchronised with a shared parameter store through SetIndataParam and
' GetIndataParam.
Option Strict Off
Option Explicit On
Public Class clsStodMur
    Public h As clsFlyttal
    Public b As clsFlyttal
    Public lengd As clsFlyttal
    Public d As clsFlyttal
    Public b_tass As clsFlyttal
    ''' <summary>
    ''' The limits, display format and default value of this and the following New-created inputs
    ''' are set in Class_Initialize_Renamed, not here.
    ''' </summary>
    Public t_mur_ok As New clsFlyttal
    Public t_mur_uk As New clsFlyttal
    Public t_bpl_vk As New clsFlyttal
    Public t_bpl_hk As New clsFlyttal
    Public k0_overlast As New clsFlyttal
    Public qoverlast As New clsFlyttal
    Public Qz As New clsFlyttal(0, 1000, "0.0", 0)
    Public k0_jordtryck As New clsFlyttal
    Public gamma_jord As New clsFlyttal
    Public Yfm As New clsFlyttal
    Public Zgvy As New clsFlyttal
    Public gamma_btg As New clsFlyttal
    Public fi_dim As New clsFlyttal

    ''' <summary>
    ''' Only eStodMur_2 is ever selected, inside Class_Initialize_Renamed.
    ''' </summary>
    Public Enum emunStodMur
        eStodMur_1
        eStodMur_2
        eStodMur_3
    End Enum
    ''' <summary>
    ''' Receives the foundation inputs every time Grundtryck or GrundtryckUtanOverlast runs; qRd
    ''' reads its result.
    ''' </summary>
    Private Barekv As New clsBarekv
    ''' <summary>
    ''' Eleven slots. Calc uses indices 0 to 6, or 0 to 7 when the soil-wedge case is added.
    ''' SnittkrafterSkapa then puts the ground-pressure load at index mAntalLaster.
    ''' </summary>
    Private Laster(10) As clsLasteffektStodMur
    Private szText(10) As String

    ''' <summary>
    ''' After Calc this is a count of load cases (7 or 8), not a last index. It is also the slot
    ''' used for the ground-pressure load.
    ''' </summary>
    Private mAntalLaster As Short
    ''' <summary>
    ''' The three factor arrays are parallel to Laster: entry i holds the combination factor for
    ''' load case i.
    ''' </summary>
    Private mFaktEQU(10) As Single
    Private mFaktULS(10) As Single
    Private mFaktSLS(10) As Single
    Private msz As String
    ''' <summary>
    ''' These three resultant fields are shared. ListaKrafter overwrites them with one case's
    ''' values, and Grundtryck overwrites them with factored totals, so their meaning depends on
    ''' which ran last.
    ''' </summary>
    Private mPEdx As Single
    Private mPEdz As Single
    Private mMEdy As Single
    ''' <summary>
    ''' Cursor for ListaKrafter; InitListaKrafter resets it.
    ''' </summary>
    Private mPek As Single
    Private mFakt_EQU As Single
    Private mFakt_ULS As Single
    Private mFakt_SLS As Single
    ''' <summary>
    ''' Selects which section NEd, MEd, VEd and SnittText report; the enum value is used directly as
    ''' an array index.
    ''' </summary>
    Private meSnitt As enumSnitt
    Private mszBeskrivning As String
    ''' <summary>
    ''' Section forces indexed by enumSnitt, filled by SnittkrafterSkapa for one factor set at a
    ''' time.
    ''' </summary>
    Private mNEd(10) As Single
    Private mMEd(10) As Single
    Private mVEd(10) As Single
    ''' <summary>
    ''' Must run after New has created h, b and b_tass, because the Select writes their num values.
    ''' The Select replaces the constructor defaults, so h ends at 6.7, b at 3.8 and b_tass at 0.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        t_mur_ok.MinTal = 0.1 : t_mur_ok.MaxTal = 9.9 : t_mur_ok.FormatTal = "#0.00" : t_mur_ok.num = 0.4
        t_mur_uk.MinTal = 0.2 : t_mur_uk.MaxTal = 9.9 : t_mur_uk.FormatTal = "#0.00" : t_mur_uk.num = 0.65 ' tidigare 0.7
        t_bpl_vk.MinTal = 0.2 : t_bpl_vk.MaxTal = 9.9 : t_bpl_vk.FormatTal = "#0.00" : t_bpl_vk.num = 0.9
        t_bpl_hk.MinTal = 0.2 : t_bpl_hk.MaxTal = 9.9 : t_bpl_hk.FormatTal = "#0.00" : t_bpl_hk.num = 0.9
        gamma_jord.MinTal = 5 : gamma_jord.MaxTal = 30 : gamma_jord.FormatTal = "#0.0" : gamma_jord.num = 18
        Yfm.MinTal = 5 : Yfm.MaxTal = 30 : Yfm.FormatTal = "#0.0" : Yfm.num = 21
        Zgvy.MinTal = -99.9 : Zgvy.MaxTal = 99.9 : Zgvy.FormatTal = "#0.0" : Zgvy.num = 0
        k0_jordtryck.MinTal = 0 : k0_jordtryck.MaxTal = 1 : k0_jordtryck.FormatTal = "0.00" : k0_jordtryck.num = 0.59
        k0_overlast.MinTal = 0 : k0_overlast.MaxTal = 1 : k0_overlast.FormatTal = "0.00" : k0_overlast.num = 0.39
        gamma_btg.MinTal = 0 : gamma_btg.MaxTal = 30 : gamma_btg.FormatTal = "#0.0" : gamma_btg.num = 25
        ' This second setting of gamma_jord replaces the earlier lower bound of 5, so MinTal ends
        ' at 0.
        gamma_jord.MinTal = 0 : gamma_jord.MaxTal = 30 : gamma_jord.FormatTal = "#0.0" : gamma_jord.num = 18
        qoverlast.MinTal = 0 : qoverlast.MaxTal = 60 : qoverlast.FormatTal = "#0.0" : qoverlast.num = 10
        fi_dim.MinTal = 0 : fi_dim.MaxTal = 60 : fi_dim.FormatTal = "#0.0" : fi_dim.num = 40
        ' The selector is a constant, so only the eStodMur_2 branch runs.
        Select Case emunStodMur.eStodMur_2
            Case emunStodMur.eStodMur_1
                h.num = 7.7 : b.num = 5 : b_tass.num = 0.5
                t_bpl_vk.num = 0.9 : t_bpl_hk.num = 0.9 : t_mur_ok.num = 0.4 : t_mur_uk.num = 0.65
                k0_jordtryck.num = 0.59
            Case emunStodMur.eStodMur_2
                h.num = 6.7 : b.num = 3.8
                b_tass.num = 0
                t_bpl_vk.num = 0.9 : t_bpl_hk.num = 0.9 : t_mur_ok.num = 0.44 : t_mur_uk.num = 0.65
                k0_jordtryck.num = 0.59
            Case emunStodMur.eStodMur_3
                h.num = 3.1
                b.num = 2.5
                b_tass.num = 0
                t_bpl_vk.num = 0.5
                t_bpl_hk.num = 0.5
                t_mur_ok.num = 0.4
                t_mur_uk.num = 0.4
                k0_jordtryck.num = 0.54

        End Select
    End Sub
    ''' <summary>
    ''' The five inputs without an initializer are created here first, because
    ''' Class_Initialize_Renamed dereferences h, b and b_tass.
    ''' </summary>
    Public Sub New()
        h = New clsFlyttal(1, 99.9, "#0.00", 7.7)
        b = New clsFlyttal(1, 99.9, "#0.00", 5.0)
        lengd = New clsFlyttal(1, 99.9, "#0.00", 8.0)
        d = New clsFlyttal(1, 99.9, "#0.00", 1.0)
        b_tass = New clsFlyttal(0, 1.5, "#0.00", 0.5)
        Class_Initialize_Renamed()

    End Sub
    ''' <summary>
    ''' Pushes the current inputs to the parameter store, then rebuilds every load case.
    ''' </summary>
    Public Sub Update()
        SetIndataParam()
        Calc()
    End Sub
    WriteOnly Property Snitt() As enumSnitt
        Set(ByVal Value As enumSnitt)
            meSnitt = Value
        End Set
    End Property
    ''' <summary>
    ''' Any enumSnitt value not listed falls back to the enum member's own name.
    ''' </summary>
    ReadOnly Property SnittText() As String
        Get
            Dim strRet As String
            strRet = meSnitt.ToString
            Select Case meSnitt
                Case enumSnitt.eSnitt_mur_100 : strRet = "Ök mur"
                Case enumSnitt.eSnitt_mur_75 : strRet = "3/4 mur"
                Case enumSnitt.eSnitt_mur_50 : strRet = "2/4 mur"
                Case enumSnitt.eSnitt_mur_25 : strRet = "1/4 mur"
                Case enumSnitt.eSnitt_mur_0 : strRet = "Uk mur"
                Case enumSnitt.eSnitt_bpl_0 : strRet = "0/4 bpl " ' vänster kant
                Case enumSnitt.eSnitt_Bpl_25 : strRet = "1/4 bpl"
                Case enumSnitt.eSnitt_Bpl_50 : strRet = "2/4 bpl"
                Case enumSnitt.eSnitt_Bpl_75 : strRet = "3/4 bpl"
                Case enumSnitt.eSnitt_bpl_100 : strRet = "Bpl"
            End Select
            Return strRet
        End Get
    End Property
    ReadOnly Property PEdx() As Single
        Get
            Return mPEdx
        End Get
    End Property
    ReadOnly Property PEdz() As Single
        Get
            Return mPEdz
        End Get
    End Property
    ReadOnly Property MEdy() As Single
        Get
            Return mMEdy
        End Get
    End Property
    ReadOnly Property Fakt_EQU() As Single
        Get
            Return mFakt_EQU
        End Get
    End Property
    ReadOnly Property Fakt_ULS() As Single
        Get
            Return mFakt_ULS
        End Get
    End Property
    ReadOnly Property Fakt_SLS() As Single
        Get
            Return mFakt_SLS
        End Get
    End Property
    ReadOnly Property Beskrivning() As String
        Get
            Return mszBeskrivning
        End Get
    End Property
    ''' <summary>
    ''' Reflects the most recent SnittkrafterSkapa call. After ConcreteDesigner this is the SLS
    ''' pass, since it runs after the ULS pass.
    ''' </summary>
    ReadOnly Property NEd() As Single
        Get
            Return mNEd(meSnitt)
        End Get
    End Property
    ReadOnly Property MEd() As Single
        Get
            Return mMEd(meSnitt)
        End Get
    End Property
    ReadOnly Property VEd() As Single
        Get
            Return mVEd(meSnitt)
        End Get
    End Property
    ''' <summary>
    ''' Returns whatever Barekv yields for the inputs most recently set by Grundtryck or
    ''' GrundtryckUtanOverlast.
    ''' </summary>
    ReadOnly Property qRd() As Single
        Get
            Return Barekv.qb
        End Get
    End Property


    ''' <summary>
    ''' Call this before looping on ListaKrafter.
    ''' </summary>
    Public Sub InitListaKrafter()
        mPek = 0
    End Sub
    ''' <summary>
    ''' Each True return exposes one case through the Fakt_*, PEd*, MEdy and Beskrivning properties;
    ''' with 8 cases it returns True eight times, then False. It overwrites the resultant fields
    ''' that Grundtryck uses.
    ''' </summary>
    Public Function ListaKrafter() As Boolean
        If mPek < mAntalLaster Then
            mFakt_EQU = mFaktEQU(mPek)
            mFakt_ULS = mFaktULS(mPek)
            mFakt_SLS = mFaktSLS(mPek)
            mPEdx = Laster(mPek).PEdx
            mPEdz = Laster(mPek).PEdz
            mMEdy = Laster(mPek).MEdy
            mszBeskrivning = szText(mPek)
            mPek += 1
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Rebuilds the list from index 0 on every call. Each block picks its three factors, creates a
    ''' fresh load object, and sets a load distribution from q1 to q2. Plate cases span X1..X2 and
    ''' wall cases span Z1..Z2. Each block then passes the section range to Genx or Genz and calls
    ''' that object's Calc.
    ''' </summary>
    Public Sub Calc()
        mAntalLaster = 0
        mFaktEQU(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_EQU_min
        mFaktULS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_ULS
        mFaktSLS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_SLS
        Laster(mAntalLaster) = New clsLasteffektStodMur
        szText(mAntalLaster) = "Egentyngd bottenplatta"
        Laster(mAntalLaster).Last = enumLaster.eEgentyngd_bpl
        ' Plate self-weight is reduced by 10 per unit of submerged thickness. With t_bpl_vk 0.9
        ' and gamma_btg 25: Zgvy −1.0 gives 0.9·15 = 13.5; Zgvy −0.5 gives 22.5 − 5 = 17.5; Zgvy 0
        ' or above gives 22.5. At Zgvy −0.9 both branches give 13.5.
        If Zgvy.num < -t_bpl_vk.num Then
            Laster(mAntalLaster).q1 = t_bpl_vk.num * (gamma_btg.num - 10)
            Laster(mAntalLaster).q2 = t_bpl_hk.num * (gamma_btg.num - 10)
        ElseIf Zgvy.num < 0 Then
            Laster(mAntalLaster).q1 = t_bpl_vk.num * gamma_btg.num + Zgvy.num * 10
            Laster(mAntalLaster).q2 = t_bpl_hk.num * gamma_btg.num + Zgvy.num * 10
        Else
            Laster(mAntalLaster).q1 = t_bpl_vk.num * gamma_btg.num
            Laster(mAntalLaster).q2 = t_bpl_hk.num * gamma_btg.num
        End If
        ' With b 3.8 and t_mur_uk 0.65, the plate load spans x from −0.325 to 3.475, a length of
        ' exactly b.
        Laster(mAntalLaster).X1 = -t_mur_uk.num / 2
        Laster(mAntalLaster).X2 = b.num - t_mur_uk.num / 2
        Laster(mAntalLaster).xm = -t_mur_uk.num / 2
        Laster(mAntalLaster).xtass = b_tass.num
        Laster(mAntalLaster).Genx(t_mur_uk.num / 2, b.num - t_mur_uk.num / 2)
        Laster(mAntalLaster).Calc()

        mAntalLaster += 1
        mFaktEQU(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_EQU_min
        mFaktULS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_ULS
        mFaktSLS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_SLS
        Laster(mAntalLaster) = New clsLasteffektStodMur
        szText(mAntalLaster) = "Egentyngd mur"
        Laster(mAntalLaster).Last = enumLaster.eEgentyngd_mur
        ' Wall self-weight varies linearly from the top thickness to the bottom thickness. With
        ' defaults that is 0.44·25 = 11 at Z1 = 0 and 0.65·25 = 16.25 at Z2 = 6.7 − 0.9 = 5.8.
        ' Here tpx = 0.21/4 = 0.0525.
        Laster(mAntalLaster).q1 = t_mur_ok.num * gamma_btg.num
        Laster(mAntalLaster).q2 = t_mur_uk.num * gamma_btg.num
        Laster(mAntalLaster).tpx = (t_mur_uk.num - t_mur_ok.num) / 4
        Laster(mAntalLaster).Z1 = 0
        Laster(mAntalLaster).Z2 = h.num - t_bpl_vk.num
        Laster(mAntalLaster).Genz(0, h.num - t_bpl_vk.num)
        Laster(mAntalLaster).Calc()

        mAntalLaster += 1
        mFaktEQU(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_EQU_min
        mFaktULS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_ULS
        mFaktSLS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_SLS
        Laster(mAntalLaster) = New clsLasteffektStodMur
        szText(mAntalLaster) = "Egentyngd jord"
        Laster(mAntalLaster).Last = enumLaster.eEgentyngd_jord
        ' With defaults (h 6.7, t 0.9, gamma_jord 18, Yfm 21), Zgvy −2 gives 104.4 − (−2.9)(−7) =
        ' 84.1. Zgvy at 0 or above gives 104.4.
        If Zgvy.num < 0 Then
            Laster(mAntalLaster).q1 = (h.num - t_bpl_vk.num) * gamma_jord.num - (Zgvy.num - t_bpl_vk.num) * (Yfm.num - gamma_jord.num - 10)
            Laster(mAntalLaster).q2 = (h.num - t_bpl_hk.num) * gamma_jord.num - (Zgvy.num - t_bpl_hk.num) * (Yfm.num - gamma_jord.num - 10)
        Else
            Laster(mAntalLaster).q1 = (h.num - t_bpl_vk.num) * gamma_jord.num
            Laster(mAntalLaster).q2 = (h.num - t_bpl_hk.num) * gamma_jord.num
        End If
        ' Soil load acts only from the wall's bottom half-thickness to the plate end, not under
        ' the wall.
        Laster(mAntalLaster).X1 = t_mur_uk.num / 2
        Laster(mAntalLaster).X2 = b.num - t_mur_uk.num / 2
        Laster(mAntalLaster).xm = t_mur_uk.num / 2
        Laster(mAntalLaster).Genx(t_mur_uk.num / 2, b.num - t_mur_uk.num / 2)
        Laster(mAntalLaster).Calc()

        ' The wedge case exists only when the wall tapers. When it is added, every later case
        ' shifts up one index, so code must address only indices 0 to 2 by fixed number.
        If t_mur_ok.num < t_mur_uk.num Then
            mAntalLaster += 1
            mFaktEQU(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_EQU_min
            mFaktULS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_ULS
            mFaktSLS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Egentyngd_SLS
            Laster(mAntalLaster) = New clsLasteffektStodMur
            szText(mAntalLaster) = "Egentyngd jordkil"
            Laster(mAntalLaster).Last = enumLaster.eEgentyngd_jord_kil
            Laster(mAntalLaster).q1 = 0
            If Zgvy.num < 0 Then
                Laster(mAntalLaster).q2 = (h.num - t_bpl_vk.num) * gamma_jord.num - (Zgvy.num - t_bpl_vk.num) * (Yfm.num - gamma_jord.num - 10)
            Else
                Laster(mAntalLaster).q2 = (h.num - t_bpl_vk.num) * gamma_jord.num
            End If
            ' Triangular load from 0 to q2 over x from t_mur_ok − t_mur_uk/2 to t_mur_uk/2; with
            ' defaults that is 0.115 to 0.325.
            Laster(mAntalLaster).X1 = t_mur_ok.num - t_mur_uk.num / 2
            Laster(mAntalLaster).X2 = t_mur_uk.num / 2
            Laster(mAntalLaster).Genx(t_mur_uk.num / 2, b.num - t_mur_uk.num / 2)
            Laster(mAntalLaster).Calc()
        End If

        mAntalLaster += 1
        ' A zero EQU factor removes this case from EQU sums. GrundtryckUtanOverlast also skips it
        ' by its Last type for all three factor sets.
        mFaktEQU(mAntalLaster) = 0
        mFaktULS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Overlast_ULS
        mFaktSLS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Overlast_SLS
        Laster(mAntalLaster) = New clsLasteffektStodMur
        szText(mAntalLaster) = "Överlast bpl"
        Laster(mAntalLaster).Last = enumLaster.eOverlast_bpl
        Laster(mAntalLaster).q1 = qoverlast.num
        Laster(mAntalLaster).X1 = t_mur_ok.num / 2
        Laster(mAntalLaster).X2 = b.num - t_mur_uk.num / 2
        Laster(mAntalLaster).Genx(t_mur_uk.num / 2, b.num - t_mur_uk.num / 2)
        Laster(mAntalLaster).Calc()

        mAntalLaster += 1
        mFaktEQU(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Overlast_EQU
        mFaktULS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Overlast_ULS
        mFaktSLS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Overlast_SLS
        Laster(mAntalLaster) = New clsLasteffektStodMur
        szText(mAntalLaster) = "Överlast mur"
        Laster(mAntalLaster).Last = enumLaster.eOverlast_mur
        ' Uniform lateral load; with defaults 10·0.39 = 3.9 over Z from 0 to h, while the section
        ' range passed to Genz ends at h − t_bpl_vk.
        Laster(mAntalLaster).q1 = qoverlast.num * k0_overlast.num
        Laster(mAntalLaster).q2 = qoverlast.num * k0_overlast.num
        Laster(mAntalLaster).Z1 = 0
        Laster(mAntalLaster).Z2 = h.num
        Laster(mAntalLaster).Genz(0, h.num - t_bpl_vk.num)
        Laster(mAntalLaster).Calc()

        mAntalLaster += 1
        mFaktEQU(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.NyttigLast_EQU
        mFaktULS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Nyttiglast_ULS
        mFaktSLS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Nyttiglast_SLS
        Laster(mAntalLaster) = New clsLasteffektStodMur
        szText(mAntalLaster) = "Nyttig last mur"
        Laster(mAntalLaster).Last = enumLaster.eNyttig_last_mur
        ' Only Qz is set on this case; no distributed load values are assigned.
        Laster(mAntalLaster).Qz = Qz.num
        Laster(mAntalLaster).Genz(0, h.num - t_bpl_vk.num)
        Laster(mAntalLaster).Calc()

        mAntalLaster += 1
        mFaktEQU(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Jordtryck_EQU
        mFaktULS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Jordtryck_ULS
        mFaktSLS(mAntalLaster) = cyraDex.Construction.Lasteffekt.LastKomb.Jordtryck_SLS
        Laster(mAntalLaster) = New clsLasteffektStodMur
        szText(mAntalLaster) = "Jordtryck"
        Laster(mAntalLaster).Last = enumLaster.eJordtryck
        Laster(mAntalLaster).q1 = 0
        ' Triangular earth pressure rising from 0 to h·k0·gamma; with defaults 6.7·0.59·18 ≈
        ' 71.15.
        Laster(mAntalLaster).q2 = h.num * k0_jordtryck.num * gamma_jord.num
        Laster(mAntalLaster).Z1 = 0
        Laster(mAntalLaster).Z2 = h.num
        Laster(mAntalLaster).Genz(0, h.num - t_bpl_vk.num)
        Laster(mAntalLaster).Calc()

        ' Turns the last used index into the case count that the loops and the ground-pressure
        ' slot rely on.
        mAntalLaster += 1
    End Sub
    ''' <summary>
    ''' All three public variants call GrundtryckUtanOverlast, so the plate surcharge is always
    ''' excluded. The eccentricity is discarded; only Beff and q are returned.
    ''' </summary>
    Public Sub GrundtryckEQU(ByRef Beff As Single, ByRef q As Single)
        Dim e As Single
        GrundtryckUtanOverlast(mFaktEQU, e, Beff, q)
    End Sub
    Public Sub GrundtryckULS(ByRef Beff As Single, ByRef q As Single)
        Dim e As Single
        GrundtryckUtanOverlast(mFaktULS, e, Beff, q)
    End Sub
    Public Sub GrundtryckSLS(ByRef Beff As Single, ByRef q As Single)
        Dim e As Single
        GrundtryckUtanOverlast(mFaktSLS, e, Beff, q)
    End Sub

    Public Sub SkapaSnittkrafterULS()
        SnittkrafterSkapa(mFaktULS)
    End Sub
    Public Sub SkapaSnittkrafterSLS()
        SnittkrafterSkapa(mFaktSLS)
    End Sub
    ''' <summary>
    ''' Builds a tab-separated text of geometry, then ULS and SLS section forces, and replaces the
    ''' clipboard contents with it. The SLS pass runs last, so it leaves the section-force arrays
    ''' holding SLS values.
    ''' </summary>
    Public Sub ConcreteDesigner()
        msz = Nothing
        msz = "Mått" & vbCrLf
        Geometri2Cd()
        msz &= "ULS" & vbCrLf
        Snittkrafter2Cd(mFaktULS)
        msz &= "SLS" & vbCrLf
        Snittkrafter2Cd(mFaktSLS)

        Windows.Forms.Clipboard.Clear()
        Windows.Forms.Clipboard.SetText(msz)
    End Sub
    ''' <summary>
    ''' Wall sections read their position from the wall self-weight case, Laster(1), and plate
    ''' sections from the plate self-weight case, Laster(0). The test i &lt;= eSnitt_mur_0 assumes
    ''' all wall members precede all plate members in enumSnitt.
    ''' </summary>
    Public Sub Geometri2Cd()
        Dim tzi(10) As Single ' tjocklek i krd
        Dim xi(10) As Single
        Dim t As Single
        Dim i As enumSnitt
        For i = enumSnitt.eSnitt_mur_100 To enumSnitt.eSnitt_bpl_100
            If i <= enumSnitt.eSnitt_mur_0 Then
                Laster(1).CurrentSnitt = i
                tzi(i) = Laster(1).Krd
                ' Thickness is interpolated linearly down the wall. With defaults, Krd 2.9 of 5.8
                ' gives 0.44 + 0.21·0.5 = 0.545.
                xi(i) = t_mur_ok.num + (t_mur_uk.num - t_mur_ok.num) * Laster(1).Krd / (h.num - t_bpl_vk.num)
            Else
                Laster(0).CurrentSnitt = i
                tzi(i) = Laster(0).Krd
                ' Plate thickness is interpolated between t_bpl_vk and t_bpl_hk over the plate
                ' length b − t_mur_uk. With equal end values, such as 0.9 and 0.9, it stays
                ' constant.
                xi(i) = t_bpl_vk.num + (t_bpl_hk.num - t_bpl_vk.num) * (Laster(0).Krd - t_mur_uk.num / 2) / (b.num - t_mur_uk.num)
            End If
        Next
        msz &= "Snitt" & vbTab & "xkrd" & vbTab & "h" & vbTab & "h" & vbTab & "bw" & vbTab & "nexc" & vbCrLf
        For i = enumSnitt.eSnitt_mur_100 To enumSnitt.eSnitt_bpl_100
            If i <= enumSnitt.eSnitt_mur_0 Then
                t = tzi(i)
            Else
                ' Plate positions are offset by the wall-bottom position, so the listed coordinate
                ' continues from the wall.
                t = tzi(i) + tzi(enumSnitt.eSnitt_mur_0)
            End If
            ' Thickness is printed in thousandths, twice, followed by 1000 and minus half the
            ' thickness; 0.9 prints as 900, 900, 1000, −450. The "#" format prints a zero value as
            ' an empty string.
            msz &= (i + 1).ToString("#") & vbTab & t.ToString("#.00") & vbTab & (xi(i) * 1000).ToString("#") & vbTab & (xi(i) * 1000).ToString("#") & vbTab & (1000).ToString("#") & vbTab & (-xi(i) * 1000 / 2).ToString("#") & vbCrLf
        Next
    End Sub
    ''' <summary>
    ''' Unlike the public ground-pressure routines, this uses Grundtryck, so the plate surcharge is
    ''' included. The call also overwrites the PEd and MEdy resultants and the Barekv inputs.
    ''' </summary>
    Public Sub SnittkrafterSkapa(ByRef Fakt() As Single)
        Dim e, Beff, q As Single
        Dim i As enumSnitt
        Grundtryck(Fakt, e, Beff, q)
        Laster(mAntalLaster) = New clsLasteffektStodMur
        Laster(mAntalLaster).Last = enumLaster.eGrundtryck
        Laster(mAntalLaster).q1 = q
        Laster(mAntalLaster).q2 = q
        Laster(mAntalLaster).X1 = t_mur_uk.num / 2
        ' Because e adds t_mur_uk/2 and b_tass to −mMEdy/mPEdz, X2 reduces to −mMEdy/mPEdz. The
        ' uniform pressure q therefore acts from t_mur_uk/2 to that point.
        Laster(mAntalLaster).X2 = e - t_mur_uk.num / 2 - b_tass.num
        Laster(mAntalLaster).Genx(t_mur_uk.num / 2, b.num - t_mur_uk.num / 2)
        Laster(mAntalLaster).Calc()
        For i = enumSnitt.eSnitt_mur_100 To enumSnitt.eSnitt_bpl_100
            mNEd(i) = 0
            mMEd(i) = 0 ' Gör ifall 0 om ingen last
            mVEd(i) = 0 ' Gör ifall 0 om ingen last
            ' The inclusive upper bound reaches the ground-pressure slot. Every earlier case is
            ' multiplied by its factor.
            For j As Integer = 0 To mAntalLaster
                Laster(j).CurrentSnitt = i
                If j = mAntalLaster Then ' vid grundtryck skall snittkrafterna vara > 0
                    ' The ground pressure is not factored again, because q was derived from
                    ' already factored totals.
                    mNEd(i) -= Laster(j).NEd
                    mMEd(i) -= Laster(j).MEd
                    mVEd(i) -= Laster(j).VEd
                Else
                    mNEd(i) += Laster(j).NEd * Fakt(j)
                    mMEd(i) += Laster(j).MEd * Fakt(j)
                    mVEd(i) += Laster(j).VEd * Fakt(j)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Recomputes section forces for the given factors before appending one row per section.
    ''' </summary>
    Public Sub Snittkrafter2Cd(ByRef Fakt() As Single)
        SnittkrafterSkapa(Fakt)
        msz &= "Snitt" & vbTab & "NEd" & vbTab & "MEd" & vbTab & "VEd" & vbCrLf
        For i As enumSnitt = enumSnitt.eSnitt_mur_100 To enumSnitt.eSnitt_bpl_100
            msz &= (i + 1).ToString("#") & vbTab & mNEd(i).ToString("#.00") & vbTab & mMEd(i).ToString("#.00") & vbTab & mVEd(i).ToString("#.00") & vbCrLf
        Next

    End Sub
    ''' <summary>
    ''' Sums factored case forces over indices 0 to mAntalLaster − 1, which excludes the
    ''' ground-pressure slot. Example: mPEdz 400, mMEdy −200, t_mur_uk 0.65, b_tass 0 gives e = 0.5
    ''' + 0.325 = 0.825, Beff = 1.65 and q ≈ 242.4. With mPEdz 0 the Single divisions give infinity
    ''' or NaN instead of throwing.
    ''' </summary>
    Private Sub Grundtryck(ByRef Fakt() As Single, ByRef e As Single, ByRef Beff As Single, ByRef q As Single)
        ' beräknar excentricitet och pek
        Dim i As Short

        mPEdx = 0
        mPEdz = 0
        mMEdy = 0
        For i = 0 To mAntalLaster - 1
            mPEdx += Laster(i).PEdx * Fakt(i)
            mPEdz += Laster(i).PEdz * Fakt(i)
            mMEdy += Laster(i).MEdy * Fakt(i)
        Next
        e = (-mMEdy / mPEdz) + (t_mur_uk.num / 2) + b_tass.num
        Beff = e * 2
        q = mPEdz / Beff

        ' sätt indata till barekvationer
        Barekv.lef = lengd.num
        Barekv.bef = Beff
        Barekv.d = d.num
        Barekv.Zgvy = Zgvy.num
        ' Degrees to radians; 40 becomes about 0.698.
        Barekv.fi_rad = fi_dim.num * Math.PI / 180
        Barekv.gamma = gamma_jord.num
        Barekv.Px = mPEdx
        Barekv.Pz = mPEdz
    End Sub
    ''' <summary>
    ''' Same as Grundtryck except that the plate surcharge is skipped by its Last type, whatever its
    ''' factor.
    ''' </summary>
    Private Sub GrundtryckUtanOverlast(ByRef Fakt() As Single, ByRef e As Single, ByRef Beff As Single, ByRef q As Single)
        ' beräknar excentricitet och pek
        Dim i As Short

        mPEdx = 0
        mPEdz = 0
        mMEdy = 0
        For i = 0 To mAntalLaster - 1
            If Laster(i).Last <> enumLaster.eOverlast_bpl Then
                mPEdx += Laster(i).PEdx * Fakt(i)
                mPEdz += Laster(i).PEdz * Fakt(i)
                mMEdy += Laster(i).MEdy * Fakt(i)
            End If
        Next
        e = (-mMEdy / mPEdz) + (t_mur_uk.num / 2) + b_tass.num
        Beff = e * 2
        q = mPEdz / Beff

        ' sätt indata till barekvationer
        Barekv.lef = lengd.num
        Barekv.bef = Beff
        Barekv.d = d.num
        Barekv.Zgvy = Zgvy.num
        Barekv.fi_rad = fi_dim.num * Math.PI / 180
        Barekv.gamma = gamma_jord.num
        Barekv.Px = mPEdx
        Barekv.Pz = mPEdz
    End Sub
    ''' <summary>
    ''' Inputs that share a parameter key are told apart by the second argument, 0 or 1: the two
    ''' plate thicknesses, and the two k0 values. GetIndataParam must use the same key and index
    ''' pairs.
    ''' </summary>
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_h, h.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_b, b.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_ly, lengd.num, 0, 0)

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_btass, b_tass.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_tmur_ok, t_mur_ok.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_tmur_uk, t_mur_uk.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_tbpl, t_bpl_vk.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_tbpl, t_bpl_hk.num, 1, 0)

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_Koap, k0_overlast.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_Koap, k0_jordtryck.num, 1, 0)

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_overlast, qoverlast.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_Qz, Qz.num, 0, 0)

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_Yf, gamma_jord.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_Ymf, Yfm.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_fd, fi_dim.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_zgvy, Zgvy.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_yc, gamma_btg.num, 0, 0)

    End Sub
    ''' <summary>
    ''' Only loads values; call Calc or Update afterwards to rebuild the load cases. The key and
    ''' index pairs mirror SetIndataParam.
    ''' </summary>
    Public Sub GetIndataParam()
        h.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_h, 0, 0)
        b.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_b, 0, 0)
        lengd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_ly, 0, 0)

        b_tass.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_btass, 0, 0)
        t_mur_ok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_tmur_ok, 0, 0)
        t_mur_uk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_tmur_uk, 0, 0)
        t_bpl_vk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_tbpl, 0, 0)
        t_bpl_hk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_tbpl, 1, 0)
        k0_overlast.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_Koap, 0, 0)
        k0_jordtryck.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_Koap, 1, 0)
        qoverlast.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_overlast, 0, 0)
        Qz.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_Qz, 0, 0)
        gamma_jord.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_Yf, 0, 0)
        Yfm.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_Ymf, 0, 0)
        Zgvy.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_zgvy, 0, 0)
        fi_dim.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_fd, 0, 0)
        gamma_btg.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_yc, 0, 0)

    End Sub
    Public Function Modifierad() As Boolean
        ' Or does not short-circuit, so every listed Modifierad flag is read.
        Modifierad = h.Modifierad Or b.Modifierad Or lengd.Modifierad Or b_tass.Modifierad Or
                     t_mur_ok.Modifierad Or t_mur_uk.Modifierad Or t_bpl_vk.Modifierad Or t_bpl_hk.Modifierad Or
                     k0_overlast.Modifierad Or k0_jordtryck.Modifierad Or gamma_jord.Modifierad Or Yfm.Modifierad Or Zgvy.Modifierad Or
                     fi_dim.Modifierad Or gamma_btg.Modifierad Or Qz.Modifierad Or qoverlast.Modifierad
    End Function
    ''' <summary>
    ''' Writes to the store only when some input reports a change, and returns that flag.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then
            SetIndataParam()
        End If
    End Function
End Class
