''' <summary>
''' Holds up to 801 load rows, each with a height, a load type, three forces, three moments and an
''' envelope tag, and turns the row picked by Current into a six-term section force vector at the
''' height PlusHojdCalc. Every row property reads or writes LastVektor(m_current), so callers set
''' Current before touching Px, Pz, Envelop and the rest. GetSnittKraftsVektor and
''' GetSnittKraftsVektorPalgrupp add bearing friction and tilt moments when the row sits at Lager's
''' height and the section does not. They leave those extras in the side fields for the read-only
''' properties to show. InitLagerFriktion or CalcLagerFriktion must run first to fill the per-case
''' friction factors, and SetIndataParam and GetIndataParam move all state to and from
''' cyraDex.InputParam.
''' </summary>
Public Class clsSnittKrafter

  ''' <summary>
  ''' One load row: PlusHojd is the height the loads act at, and it is compared against PlusHojdCalc
  ''' and Lager.PlusHojd.num with a 0.01 tolerance. Envelop tags the row for EnvelopText.
  ''' </summary>
  Structure typelastVektor
    Dim PlusHojd As Single
    Dim Last As clsLoadType.enumStandard
    Dim Px As Single
    Dim Mx As Single
    Dim Py As Single
    Dim My_ As Single
    Dim Pz As Single
    Dim Mz As Single
    Dim Envelop As enumEnvelop
  End Structure

  Sub New()
    Class_Initialize_Renamed()
  End Sub

  ''' <summary>
  ''' Sets defaults that GetIndataParam later overwrites; each clsFlyttal gets a range, display
  ''' format and starting value, and row 0 is selected.
  ''' </summary>
  Private Sub Class_Initialize_Renamed()
    m_current = 0

    AktuellPlusHojd.MinTal = 0
    AktuellPlusHojd.MaxTal = 99.99
    AktuellPlusHojd.FormatTal = "##0.00"
    AktuellPlusHojd.num = 12.2

    NB.MinTal = 0
    NB.MaxTal = 9999999
    NB.FormatTal = "#"
    NB.num = 183000
  End Sub

  Public AktuellPlusHojd As New clsFlyttal
  Public NB As New clsFlyttal
  Public Snedstallning As New clsSnedstallning_ec1

  Public Lager As New clsLager

  Private m_bModifierad As Boolean
  ''' <summary>
  ''' Bounds 0..800 give 801 rows, but only the first m_Antal rows are saved or loaded; a Current
  ''' outside 0..800 makes every row property throw an index exception.
  ''' </summary>
  Private LastVektor(800) As typelastVektor
  Private m_current As Short
  Private m_Antal As Short

  ''' <summary>
  ''' Both arrays are indexed directly by enumSnittkraftTyp values, so those values must stay within
  ''' 0..13; the Palgrupp method reads only element 0 of each.
  ''' </summary>
  Private LagerFriktion(13) As Single
  Private cfaktor(13) As Single


  Public Property Antal() As Short
    Get
      Antal = m_Antal
    End Get
    Set(ByVal Value As Short)
      m_Antal = Value
    End Set
  End Property

  ''' <summary>
  ''' Selects the row that all row properties, LastText, EnvelopText and both force-vector methods
  ''' act on; no range check is made here.
  ''' </summary>
  Public Property Current() As Short
    Get
      Current = m_current
    End Get
    Set(ByVal Value As Short)
      m_current = Value
    End Set
  End Property

  ''' <summary>
  ''' The getter looks the stored type up in clsLoadType_Base.Lista, while the setter finds the
  ''' text's position in Description, so a round trip only works while both lists share one order;
  ''' text not in Description makes IndexOf return -1, which is stored as is.
  ''' </summary>
  Public Property LastText() As String
    Get
      LastText = clsLoadType_Base.Lista(LastVektor(m_current).Last).Desc
    End Get
    Set(value As String)
      LastVektor(m_current).Last = clsLoadType_Base.Description.IndexOf(value)
    End Set
  End Property

  Public ReadOnly Property LastTexter() As String()
    Get
      LastTexter = clsLoadType_Base.Description.ToArray
    End Get
  End Property

  Public Property Last() As clsLoadType.enumStandard
    Get
      Last = LastVektor(m_current).Last
    End Get
    Set(ByVal Value As clsLoadType.enumStandard)
      LastVektor(m_current).Last = Value
    End Set
  End Property


  Dim m_PlusHojdCalc As Single
  ''' <summary>
  ''' Height of the section being evaluated; both force-vector methods take delta as row height
  ''' minus this value, so it must be set before they are called.
  ''' </summary>
  Public Property PlusHojdCalc() As Single
    Get
      PlusHojdCalc = m_PlusHojdCalc
    End Get
    Set(ByVal Value As Single)
      m_PlusHojdCalc = Value
    End Set
  End Property


  ''' <summary>
  ''' The getter returns an empty string for any envelope value outside the five named ones.
  ''' </summary>
  Public Property EnvelopText() As String
    Get
      Select Case LastVektor(m_current).Envelop
        Case enumEnvelop.envelop_perm
          EnvelopText = "Perm"
        Case enumEnvelop.envelop_max
          EnvelopText = "Max"
        Case enumEnvelop.envelop_min
          EnvelopText = "Min"
        Case enumEnvelop.envelop_var
          EnvelopText = "Var"
        Case enumEnvelop.envelop_alter
          EnvelopText = "Alter"
        Case Else
          EnvelopText = ""
      End Select
    End Get
    Set(ByVal Value As String)
      ' Matching ignores case and surrounding blanks, so " perm " and "p" both give envelop_perm,
      ' and "variabel" gives envelop_var; unrecognised text leaves the stored envelope unchanged.
      Select Case UCase(Trim(Value))
        Case "PERM" : LastVektor(m_current).Envelop = enumEnvelop.envelop_perm
        Case "P" : LastVektor(m_current).Envelop = enumEnvelop.envelop_perm
        Case "MAX" : LastVektor(m_current).Envelop = enumEnvelop.envelop_max
        Case "MIN" : LastVektor(m_current).Envelop = enumEnvelop.envelop_min
        Case "VAR" : LastVektor(m_current).Envelop = enumEnvelop.envelop_var
        Case "VARIABEL" : LastVektor(m_current).Envelop = enumEnvelop.envelop_var
        Case "ALTER" : LastVektor(m_current).Envelop = enumEnvelop.envelop_alter
      End Select
    End Set
  End Property

  ''' <summary>
  ''' Same five spellings the getter returns, so a value picked from this list maps back through the
  ''' setter; the aliases P and VARIABEL are not offered.
  ''' </summary>
  Public ReadOnly Property EnvelopTexter() As String()
    Get
      EnvelopTexter = New String() {"Perm", "Max", "Min", "Var", "Alter"}
    End Get
  End Property

  Public Property Envelop() As enumEnvelop
    Get
      Envelop = LastVektor(m_current).Envelop
    End Get
    Set(ByVal Value As enumEnvelop)
      LastVektor(m_current).Envelop = Value
    End Set
  End Property

  ''' <summary>
  ''' This property and the six force and moment properties below pass straight through to the
  ''' current row with no conversion or check.
  ''' </summary>
  Public Property PlusHojd() As Single
    Get
      PlusHojd = LastVektor(m_current).PlusHojd
    End Get
    Set(ByVal Value As Single)
      LastVektor(m_current).PlusHojd = Value
    End Set
  End Property

  Public Property Px() As Single
    Get
      Px = LastVektor(m_current).Px
    End Get
    Set(ByVal Value As Single)
      LastVektor(m_current).Px = Value
    End Set
  End Property

  Public Property Mx() As Single
    Get
      Mx = LastVektor(m_current).Mx
    End Get
    Set(ByVal Value As Single)
      LastVektor(m_current).Mx = Value
    End Set
  End Property

  Public Property Py() As Single
    Get
      Py = LastVektor(m_current).Py
    End Get
    Set(ByVal Value As Single)
      LastVektor(m_current).Py = Value
    End Set
  End Property

  Public Property My_() As Single
    Get
      My_ = LastVektor(m_current).My_
    End Get
    Set(ByVal Value As Single)
      LastVektor(m_current).My_ = Value
    End Set
  End Property

  Public Property Pz() As Single
    Get
      Pz = LastVektor(m_current).Pz
    End Get
    Set(ByVal Value As Single)
      LastVektor(m_current).Pz = Value
    End Set
  End Property

  Public Property Mz() As Single
    Get
      Mz = LastVektor(m_current).Mz
    End Get
    Set(ByVal Value As Single)
      LastVektor(m_current).Mz = Value
    End Set
  End Property

  ''' <summary>
  ''' Side results of the latest force-vector call, reset at its start and exposed read-only for
  ''' display; m_MyII_faktor scales the My term of the vector.
  ''' </summary>
  Dim m_Px_lagerfriktion As Single
  Dim m_Mx_snedstallning As Single
  Dim m_My_snedstallning As Single
  Dim m_MyII_faktor As Single
  Public ReadOnly Property Px_lagerfriktion() As Single
    Get
      Px_lagerfriktion = m_Px_lagerfriktion
    End Get
  End Property
  Public ReadOnly Property Mx_snedstallning() As Single
    Get
      Mx_snedstallning = m_Mx_snedstallning
    End Get
  End Property
  Public ReadOnly Property My_snedstallning() As Single
    Get
      My_snedstallning = m_My_snedstallning
    End Get
  End Property

  ''' <summary>
  ''' Passes Snedstallning.deltaMy the height from AktuellPlusHojd up to the bearing; for example,
  ''' Lager at 14.00 and AktuellPlusHojd at 12.20 give delta 1.80 together with the caller's Pz.
  ''' </summary>
  Function deltaMy_e0(ByVal Pz As Single) As Single
    Dim delta As Single

    delta = Lager.PlusHojd.num - AktuellPlusHojd.num
    deltaMy_e0 = Snedstallning.deltaMy(delta, Pz)
  End Function


  ''' <summary>
  ''' SnittkraftsVektor needs at least six elements; friction and tilt are only added when the
  ''' section is more than 0.01 from the bearing height and the current row is within 0.01 of it,
  ''' and the case chooses their signs.
  ''' </summary>
  Public Sub GetSnittKraftsVektor(ByVal bAddImperfekt As Boolean, ByVal eSnittkraftTyp As enumSnittkraftTyp, ByRef SnittkraftsVektor() As Single, ByVal bPerm As Boolean)
    Dim delta, tetax, tetay, Mgrupp, Mlager As Single
    Dim i As Integer

    For i = 0 To 5
      SnittkraftsVektor(i) = 0
    Next

    m_Px_lagerfriktion = 0
    m_Mx_snedstallning = 0
    m_My_snedstallning = 0
    m_MyII_faktor = 1

    ' Lever arm from the section up to the row; a row at 15.0 with PlusHojdCalc 12.2 gives delta
    ' 2.8, which multiplies the shear forces into moments below.
    delta = LastVektor(m_current).PlusHojd - PlusHojdCalc

    If Math.Abs(PlusHojdCalc - Lager.PlusHojd.num) > 0.01 Then 'icke direkt i lagernivå
      'FRÅN_ÖVRE_GRUPP
      If Math.Abs(Lager.PlusHojd.num - LastVektor(m_current).PlusHojd) < 0.01 Then 'I lagernivå
        'SNITTKRAFTER I LAGERNIVÅ
        If Lager.bLagerFriktion Then
          'Lägestsförskjytning i Px riktning
          Select Case eSnittkraftTyp
            ' Friction force is Pz times the factor stored for this case, negated for Max_M_k1,
            ' Max_M_k4, Min_Px, Min_M_k1 and Min_M_k4; with Pz 1000 and factor 0.05 that is 50 or
            ' -50.
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Px
              m_Px_lagerfriktion = LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Py
              m_Px_lagerfriktion = LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz
              m_Px_lagerfriktion = LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)

            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k1
              m_Px_lagerfriktion = -LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k2
              m_Px_lagerfriktion = LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k3
              m_Px_lagerfriktion = LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k4
              m_Px_lagerfriktion = -LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)

            Case enumSnittkraftTyp.eSnittKraftTyp_Min_Px
              m_Px_lagerfriktion = -LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_Py
              m_Px_lagerfriktion = LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_Pz
              m_Px_lagerfriktion = LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)

            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k1
              m_Px_lagerfriktion = -LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k2
              m_Px_lagerfriktion = LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k3
              m_Px_lagerfriktion = LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4
              m_Px_lagerfriktion = -LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
          End Select
          '
          '  Valfri om lageristemplade kan Py överföras "bockande i fri ände"
          If Lager.Typ.Index = 1 Then
            ' Only for bearing type index 1 is a Py-dependent friction term from Lager.Friktion_Px
            ' added on top of the Pz friction.
            m_Px_lagerfriktion += Lager.Friktion_Px(LastVektor(m_current).Py)
          End If
        End If

        If bAddImperfekt Then
          'Tilläggsmomenter pga snedstllning
          tetax = Snedstallning.teta_x.num * delta
          ' Both tilt offsets grow linearly with delta; a rotation of 0.005 with delta 2.0 gives
          ' an offset of 0.01.
          tetay = Snedstallning.teta_y.num * delta

          'Lagercentrerad snedställning
          'SNEDSTÄLLNING ÄR MINDRE FRÅN SEIS, FÖRMODLIGEN PGA ATT SKILLNADEN GRUNDFÖRSTÄRKNING -SEISMISK KOMB HELLER EJ ÄR NEDTAGEN
          If Math.Abs(Lager.PlusHojd.num - LastVektor(m_current).PlusHojd) < 0.01 Then 'I lagernivå
            ' The enclosing branch already requires bearing level, so e_lager is added to tetax
            ' whenever imperfection is requested, and never to tetay.
            tetax = tetax + Snedstallning.e_lager.num 'EJ RIKTAT!!
          End If

          ' Tilt moments are Pz times offset, with each case picking the signs of Mx and My
          ' independently; with Pz 1000 and tetay 0.01, Max_M_k3 gives Mx +10 while Max_Px gives
          ' -10.
          Select Case eSnittkraftTyp
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Px
              m_Mx_snedstallning = -LastVektor(m_current).Pz * tetay
              m_My_snedstallning = -LastVektor(m_current).Pz * tetax
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Py
              m_Mx_snedstallning = -LastVektor(m_current).Pz * tetay
              m_My_snedstallning = -LastVektor(m_current).Pz * tetax
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz
              m_Mx_snedstallning = -LastVektor(m_current).Pz * tetay
              m_My_snedstallning = -LastVektor(m_current).Pz * tetax

            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k1
              m_Mx_snedstallning = -LastVektor(m_current).Pz * tetay
              m_My_snedstallning = LastVektor(m_current).Pz * tetax
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k2
              m_Mx_snedstallning = -LastVektor(m_current).Pz * tetay
              m_My_snedstallning = -LastVektor(m_current).Pz * tetax
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k3
              m_Mx_snedstallning = LastVektor(m_current).Pz * tetay
              m_My_snedstallning = -LastVektor(m_current).Pz * tetax
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k4
              m_Mx_snedstallning = LastVektor(m_current).Pz * tetay
              m_My_snedstallning = LastVektor(m_current).Pz * tetax

            Case enumSnittkraftTyp.eSnittKraftTyp_Min_Px
              m_Mx_snedstallning = LastVektor(m_current).Pz * tetay
              m_My_snedstallning = LastVektor(m_current).Pz * tetax
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_Py
              m_Mx_snedstallning = -LastVektor(m_current).Pz * tetay
              m_My_snedstallning = -LastVektor(m_current).Pz * tetax
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_Pz
              m_Mx_snedstallning = -LastVektor(m_current).Pz * tetay
              m_My_snedstallning = -LastVektor(m_current).Pz * tetax

            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k1
              m_Mx_snedstallning = -LastVektor(m_current).Pz * tetay
              m_My_snedstallning = LastVektor(m_current).Pz * tetax
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k2
              m_Mx_snedstallning = -LastVektor(m_current).Pz * tetay
              m_My_snedstallning = -LastVektor(m_current).Pz * tetax
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k3
              m_Mx_snedstallning = LastVektor(m_current).Pz * tetay
              m_My_snedstallning = -LastVektor(m_current).Pz * tetax
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4
              m_Mx_snedstallning = LastVektor(m_current).Pz * tetay
              m_My_snedstallning = LastVektor(m_current).Pz * tetax
          End Select
        End If
      End If
    End If


    ' Rows below the section (delta at or under -0.01) leave the vector all zero; rows within 0.01
    ' under it are still taken, with a near-zero lever arm.
    If delta > -0.01 Then
      SnittkraftsVektor(0) = LastVektor(m_current).Px + m_Px_lagerfriktion
      ' Py acting at height delta adds the moment Py*delta about the section, plus the tilt
      ' moment.
      SnittkraftsVektor(1) = LastVektor(m_current).Mx + LastVektor(m_current).Py * delta + m_Mx_snedstallning
      SnittkraftsVektor(2) = LastVektor(m_current).Py
      ' Friction shifts Px, so the shifted Px is used in both term 0 and its lever-arm moment;
      ' with Px 100, friction 50 and delta 2 this gives -300 before the tilt moment is added.
      Mlager = -(LastVektor(m_current).Px + m_Px_lagerfriktion) * delta + m_My_snedstallning
      ' m_MyII_faktor stays at 1 in this method, so the My term is not scaled.
      SnittkraftsVektor(3) = (LastVektor(m_current).My_ + Mlager) * m_MyII_faktor
      SnittkraftsVektor(4) = LastVektor(m_current).Pz
      SnittkraftsVektor(5) = LastVektor(m_current).Mz
    End If

  End Sub

  ''' <summary>
  ''' Simpler variant without a case argument: it takes absolute values of Pz and Py, uses only
  ''' LagerFriktion(0) and cfaktor(0), applies fixed negative tilt signs with no e_lager, and adds
  ''' no tilt moment to the Mx term.
  ''' </summary>
  Public Sub GetSnittKraftsVektorPalgrupp(ByVal bAddImperfekt As Boolean, ByRef SnittkraftsVektor() As Single)
    Dim delta, tetax, tetay, Mgrupp, Mlager As Single
    Dim i As Integer

    For i = 0 To 5
      SnittkraftsVektor(i) = 0
    Next

    m_Px_lagerfriktion = 0
    m_My_snedstallning = 0
    ' Starting at zero means the My term of the vector is zero whenever the section lies at the
    ' bearing height, because cfaktor(0) is only applied otherwise.
    m_MyII_faktor = 0

    delta = LastVektor(m_current).PlusHojd - PlusHojdCalc

    If Math.Abs(PlusHojdCalc - Lager.PlusHojd.num) > 0.01 Then 'icke direkt i lagernivå

      If Math.Abs(Lager.PlusHojd.num - LastVektor(m_current).PlusHojd) < 0.01 Then 'I lagernivå
        'SNITTKRAFTER I LAGERNIVÅ
        If Lager.bLagerFriktion Then
          'Lägestsförskjytning i Px riktning
          m_Px_lagerfriktion = Math.Abs(LastVektor(m_current).Pz) * LagerFriktion(0)
          '
          '  Valfri om lageristemplade kan Py överföras "bockande i fri ände"
          If Lager.Typ.Index = 1 Then
            ' Py contributes a fixed factor of 0.2 here; for example, Py -300 adds 60 to the
            ' friction force.
            m_Px_lagerfriktion += Math.Abs(LastVektor(m_current).Py) * 0.2
          End If
        End If

        If bAddImperfekt Then
          'Tilläggsmomenter pga snedstllning
          tetax = Snedstallning.teta_x.num * delta
          ' Signs are always negative here regardless of the load's direction, since absolute Pz
          ' is used.
          m_My_snedstallning = -Math.Abs(LastVektor(m_current).Pz) * tetax
          tetay = Snedstallning.teta_y.num * delta
          m_Mx_snedstallning = -Math.Abs(LastVektor(m_current).Pz) * tetay
        End If
      End If
      ' Applied for every row once the section is off bearing level, even rows not at bearing
      ' level, so My there is scaled by cfaktor(0).
      m_MyII_faktor = cfaktor(0)
    End If

    ' Same assembly as GetSnittKraftsVektor except term 1 has no tilt moment and term 3 is scaled
    ' by the factor set above.
    If delta > -0.01 Then
      SnittkraftsVektor(0) = LastVektor(m_current).Px + m_Px_lagerfriktion
      SnittkraftsVektor(1) = LastVektor(m_current).Mx + LastVektor(m_current).Py * delta
      SnittkraftsVektor(2) = LastVektor(m_current).Py
      Mlager = -(LastVektor(m_current).Px + m_Px_lagerfriktion) * delta + m_My_snedstallning
      SnittkraftsVektor(3) = (LastVektor(m_current).My_ + Mlager) * m_MyII_faktor
      SnittkraftsVektor(4) = LastVektor(m_current).Pz
      SnittkraftsVektor(5) = LastVektor(m_current).Mz
    End If

  End Sub


  ''' <summary>
  ''' Gives every case from Max_Px through Min_M_k4 the same factor 0.05; the loop relies on those
  ''' enum values being consecutive.
  ''' </summary>
  Public Sub InitLagerFriktion()
    Dim eSnittkraftTyp As enumSnittkraftTyp

    For eSnittkraftTyp = enumSnittkraftTyp.eSnittKraftTyp_Max_Px To enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4
      LagerFriktion(eSnittkraftTyp) = 0.05
    Next

  End Sub

  ''' <summary>
  ''' Pz holds one vertical force per case, indexed by the same enum values, and each case's factor
  ''' comes from Lager.Friktion of that force; call it before GetSnittKraftsVektor so the factors
  ''' match the loads.
  ''' </summary>
  Public Sub CalcLagerFriktion(ByRef Pz() As Single)
    Dim eSnittkraftTyp As enumSnittkraftTyp


    For eSnittkraftTyp = enumSnittkraftTyp.eSnittKraftTyp_Max_Px To enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4
      LagerFriktion(eSnittkraftTyp) = Lager.Friktion(Pz(eSnittkraftTyp))
      ' Trace output only; Debug.Print is dropped from builds without the DEBUG constant.
      Debug.Print(CStr(eSnittkraftTyp) + vbTab + Str(Pz(eSnittkraftTyp)) + vbTab + Str(LagerFriktion(eSnittkraftTyp)) + vbTab + Lager.FriktionStd.cValueJN)
    Next

  End Sub


  ''' <summary>
  ''' Writes scalars, then lets Lager and Snedstallning write their own values, then one entry per
  ''' used row keyed by row index, and the row count last.
  ''' </summary>
  Public Sub SetIndataParam()
    Dim i, idx As Short

    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_AktuellPlusHojd, AktuellPlusHojd.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_Nb, NB.num, 0, 0)

    Call Lager.SetIndataParam()
    Call Snedstallning.SetIndataParam()

    For i = 0 To m_Antal - 1
      ' The load type is stored as its description text rather than its enum number, and
      ' GetIndataParam maps it back through Description.
      Call cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_Kraft_Idx_Text, clsLoadType_Base.Lista(LastVektor(i).Last).Desc, i, 0)
      idx = LastVektor(i).Envelop
      Call cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLast_Kraft_Idx_Envelop, idx, i, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Plushojd, LastVektor(i).PlusHojd, i, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spxd, LastVektor(i).Px, i, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spyd, LastVektor(i).Py, i, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spzd, LastVektor(i).Pz, i, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smxd, LastVektor(i).Mx, i, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smyd, LastVektor(i).My_, i, 0)
      Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smzd, LastVektor(i).Mz, i, 0)
    Next

    Call cyraDex.InputParam.SetIndataParamInteger(enumInPar.eSnittkraft_antal, m_Antal, 0, 0)
  End Sub

  ''' <summary>
  ''' Mirror of SetIndataParam; the count is read before the rows, and rows from m_Antal upward keep
  ''' whatever values they held before.
  ''' </summary>
  Public Sub GetIndataParam()
    Dim i As Short

    AktuellPlusHojd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_AktuellPlusHojd, 0, 0)

    Lager.GetIndataParam()

    NB.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_Nb, 0, 0)

    Snedstallning.GetIndataParam()

    m_Antal = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eSnittkraft_antal, 0, 0)
    For i = 0 To m_Antal - 1
      ' Text missing from Description yields -1 from IndexOf, which is stored as the row's load
      ' type.
      LastVektor(i).Last = clsLoadType_Base.Description.IndexOf(cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_Kraft_Idx_Text, i, 0))
      LastVektor(i).Envelop = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Kraft_Idx_Envelop, i, 0)
      LastVektor(i).PlusHojd = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Plushojd, i, 0)
      LastVektor(i).Px = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spxd, i, 0)
      LastVektor(i).Py = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spyd, i, 0)
      LastVektor(i).Pz = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spzd, i, 0)
      LastVektor(i).Mx = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smxd, i, 0)
      LastVektor(i).My_ = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smyd, i, 0)
      LastVektor(i).Mz = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smzd, i, 0)
    Next
  End Sub

  ''' <summary>
  ''' Combines this object's own flag with the Modifierad flags of AktuellPlusHojd, NB,
  ''' Snedstallning and Lager.
  ''' </summary>
  Public Function Modifierad() As Boolean
    Modifierad = m_bModifierad Or AktuellPlusHojd.Modifierad Or NB.Modifierad Or Snedstallning.Modifierad Or Lager.Modifierad Or Not m_bModifierad
  End Function

End Class
