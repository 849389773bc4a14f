''' <summary>
''' Imposed loads on floors (nyttiga laster): one row per use of the floor (Lista), with its
''' characteristic load qk in kN/m² after SS-EN 1991-1-1 table 6.2 with the Swedish values of EKS,
''' its psi factors after SS-EN 1990 table A1.1 and its category (Kategori), which decides the
''' reductions alpha_a and alpha_n. The row is chosen by Lista.Index. The table is shared by every
''' object, so the three project-unique rows keep what the user gives them although each caller
''' makes a new object; SetIndataParam/GetIndataParam store those rows.
''' </summary>
Public Class clsFloorLoad

    ''' <summary>
    ''' Categories in the order of clsNyttigLastRad.Kategori_inp. New takes a row index in the same
    ''' type.
    ''' </summary>
    Public Enum enumKategori
        eA_Bjalklag
        eB_Kontorslokaler
        eC_Samlingslokaler
        eD_Affarslokaler
        eE_Lagerutrymmen
        eF_Garage
        eG_Torgbjalklag
        eX_Ovrigt
    End Enum

    ''' <summary>
    ''' The rows in the order of enumNyttigLastRad from eNyttigLast_A_Bjalklag (list position 9 in
    ''' clsNyttigLastRad) to eNyttigLast_Projektunik_c.
    ''' </summary>
    Private Shared ReadOnly szRad() As String = {
        "A Bjälklag", "A Trappor", "A Balkonger", "A Vindsbjälklag I", "A Vindsbjälklag II",
        "B Kontorslokaler", "B Kontorslokaler 4,0 kN/m²", "B Kontorslokaler 5,0 kN/m²", "B Kontorslokaler 5,5 kN/m²",
        "C1 Utrymmen med bord", "C2 Utrymmen med fasta sittplatser", "C3 Utrymmen för människor i rörelse",
        "C4 Utrymmen för fysiska aktiviteter", "C5 Utrymmen för folksamlingar",
        "D1 Lokaler för detaljhandel", "D2 Lokaler i varuhus", "D Handel 10 kN/m²",
        "E Lagerutrymmen", "E Teknikutrymmen", "E Fläktrum",
        "F Garage", "G Torgbjälklag",
        "Projektunik last a", "Projektunik last b", "Projektunik last c"}
    Private Shared m_q() As Single = {
        2.0, 2.0, 3.5, 1.0, 0.5,
        2.5, 4.0, 5.0, 5.5,
        2.5, 3.0, 3.0, 4.0, 5.0,
        4.0, 5.0, 10.0,
        5.0, 5.0, 7.5,
        2.5, 5.0,
        0, 0, 0}
    Private Shared m_Kategori() As enumKategori = {
        enumKategori.eA_Bjalklag, enumKategori.eA_Bjalklag, enumKategori.eA_Bjalklag, enumKategori.eA_Bjalklag, enumKategori.eA_Bjalklag,
        enumKategori.eB_Kontorslokaler, enumKategori.eB_Kontorslokaler, enumKategori.eB_Kontorslokaler, enumKategori.eB_Kontorslokaler,
        enumKategori.eC_Samlingslokaler, enumKategori.eC_Samlingslokaler, enumKategori.eC_Samlingslokaler, enumKategori.eC_Samlingslokaler, enumKategori.eC_Samlingslokaler,
        enumKategori.eD_Affarslokaler, enumKategori.eD_Affarslokaler, enumKategori.eD_Affarslokaler,
        enumKategori.eE_Lagerutrymmen, enumKategori.eE_Lagerutrymmen, enumKategori.eE_Lagerutrymmen,
        enumKategori.eF_Garage, enumKategori.eG_Torgbjalklag,
        enumKategori.eA_Bjalklag, enumKategori.eA_Bjalklag, enumKategori.eA_Bjalklag}
    ''' <summary>psi0, psi1, psi2 of each category A to G (SS-EN 1990 table A1.1).</summary>
    Private Shared ReadOnly KategoriPsi(,) As Single = {
        {0.7, 0.5, 0.3}, {0.7, 0.5, 0.3}, {0.7, 0.7, 0.6}, {0.7, 0.7, 0.6}, {1.0, 0.9, 0.8}, {0.7, 0.7, 0.6}, {0.7, 0.5, 0.3}}
    Private Shared m_psi(,) As Single = PsiAvKategori()
    ''' <summary>Row of Projektunik last a; b and c follow.</summary>
    Private Const iProjektunik As Integer = 22

    Public Lista As New clsAlternativLista(szRad)

    Public Sub New()
    End Sub
    Public Sub New(ByVal e As enumKategori)
        Lista.Index = e
    End Sub

    ''' <summary>The psi factors of each row from its category; the project-unique rows start at 0.</summary>
    Private Shared Function PsiAvKategori() As Single(,)
        Dim psi(szRad.Length - 1, 2) As Single
        For i As Integer = 0 To iProjektunik - 1
            For j As Integer = 0 To 2
                psi(i, j) = KategoriPsi(m_Kategori(i), j)
            Next j
        Next i
        Return psi
    End Function

    Public Property q() As Single
        Get
            Return m_q(Lista.Index)
        End Get
        Set(ByVal Value As Single)
            m_q(Lista.Index) = Value
        End Set
    End Property
    Public Property psi0() As Single
        Get
            Return m_psi(Lista.Index, 0)
        End Get
        Set(ByVal Value As Single)
            m_psi(Lista.Index, 0) = Value
        End Set
    End Property
    Public Property psi1() As Single
        Get
            Return m_psi(Lista.Index, 1)
        End Get
        Set(ByVal Value As Single)
            m_psi(Lista.Index, 1) = Value
        End Set
    End Property
    Public Property psi2() As Single
        Get
            Return m_psi(Lista.Index, 2)
        End Get
        Set(ByVal Value As Single)
            m_psi(Lista.Index, 2) = Value
        End Set
    End Property
    Public Property Kategori() As enumKategori
        Get
            Return m_Kategori(Lista.Index)
        End Get
        Set(ByVal Value As enumKategori)
            m_Kategori(Lista.Index) = Value
        End Set
    End Property

    ''' <summary>The project-unique rows, one row each: q, psi0, psi1, psi2 and category.</summary>
    Public Sub SetIndataParam()
        For i As Integer = 0 To 2
            With cyraDex.InputParam
                .SetIndataParamSingle(enumInPar.eLast_Projektunik_rad_Kol, m_q(iProjektunik + i), i, 0)
                For j As Integer = 0 To 2
                    .SetIndataParamSingle(enumInPar.eLast_Projektunik_rad_Kol, m_psi(iProjektunik + i, j), i, j + 1)
                Next j
                .SetIndataParamSingle(enumInPar.eLast_Projektunik_rad_Kol, m_Kategori(iProjektunik + i), i, 4)
            End With
        Next i
    End Sub
    ''' <summary>A file without them gives the project-unique rows 0 and category A.</summary>
    Public Sub GetIndataParam()
        For i As Integer = 0 To 2
            With cyraDex.InputParam
                m_q(iProjektunik + i) = .GetIndataParamSingle(enumInPar.eLast_Projektunik_rad_Kol, i, 0)
                For j As Integer = 0 To 2
                    m_psi(iProjektunik + i, j) = .GetIndataParamSingle(enumInPar.eLast_Projektunik_rad_Kol, i, j + 1)
                Next j
                m_Kategori(iProjektunik + i) = CType(.GetIndataParamSingle(enumInPar.eLast_Projektunik_rad_Kol, i, 4), enumKategori)
            End With
        Next i
    End Sub

End Class
