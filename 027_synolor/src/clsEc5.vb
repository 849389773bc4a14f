''' <summary>
''' Holds the input data for a rectangular timber section (solid timber, glulam or Kerto-S) as
''' editable fields with ranges and display formats, together with built-in tables of grade
''' strengths and stiffnesses, kmod and kdef values, and a catalogue of standard beam sizes. The
''' constructor builds these tables in a fixed order, fills the material picker from the grade table
''' and then selects a default catalogue size, which sets height, width and material together.
''' Material.Index is the shared key into TraDataLista, so Limtra, Kerto, Homogent, TF and the
''' height stepping all rely on the picker order matching the table order. SetIndataParam and
''' GetIndataParam copy the fields to and from cyraDex.InputParam, and Modifierad reports whether
''' any of them changed.
''' </summary>
Public MustInherit Class clsEc5
    'Base class med generella egenskaper för homogent trä, KertoS, limträ
    Public Height As New clsFlyttal
    ''' <summary>
    ''' Width in metres, on the same scale as Height; its default of 0.045 is replaced by the
    ''' catalogue width when the constructor calls SetBalkDimension.
    ''' </summary>
    Public Bredd As New clsFlyttal
    Public Lvok As New clsFlyttal
    Public Lvuk As New clsFlyttal
    Public Material As New clsAlternativLista
    Public Klimatklass As New clsAlternativLista
    Public SkjuvDef As New clsCheckJN
    Public StagadVeka As New clsCheckJN
    Public Exponerad As New clsCheckJN
    Public SviktStyvhet As New clsSviktStyvhet
    ''' <summary>
    ''' Lky is written and read under the Lkx input key, and Lkz under the Lky key, in both
    ''' SetIndataParam and GetIndataParam. The round trip stays consistent only while both methods
    ''' are changed together.
    ''' </summary>
    Public Lky As New clsFlyttal
    Public Lkz As New clsFlyttal
    ''' <summary>
    ''' Receives per-element results that UtResEc5 reads back with the LOAD command, and writes its
    ''' own part of the report through Report.
    ''' </summary>
    Public Log As New clsEc_Log()
    Private Const mm6m6 As Double = 1 / 1000 ^ 6 ' Mekanisk omvandling mm^6 -> m^6
    Private Const mm4m4 As Double = 1 / 1000 ^ 4 ' Mekanisk omvandling mm^4 -> m^4
    Private Const mm3m3 As Double = 1 / 1000 ^ 3 ' Mekanisk omvandling mm^3 -> m^3
    Private Const mm2m2 As Double = 1 / 1000 ^ 2 ' Mekanisk omvandling mm^2 -> m^2

    ''' <summary>
    ''' Set only by CalcSvikt from SviktStyvhet.u and exposed read-only through u; it stays 0 until
    ''' CalcSvikt has run.
    ''' </summary>
    Private m_u As Single

    ''' <summary>
    ''' The position of each grade in this list is the meaning of Material.Index, because the picker
    ''' is filled in the same order. Kerto S is at 0, C14 at 1 and C24 at 6, so inserting a grade
    ''' shifts every later index.
    ''' </summary>
    Protected TraDataLista As New List(Of typeTraData)
    ''' <summary>
    ''' 61 slots indexed by the section-type enum value in KmodTabell. SkapaKmodTabell fills only
    ''' slots 0 to 2; every other slot stays all zeros, so a lookup there returns kmod = 0.
    ''' </summary>
    Protected Kmod_Tabell(60) As typeKmodTabell
    Private m_AntalKmodTabRader As Int16
    Private Const m_AntalMaterial As Int16 = 9
    ''' <summary>
    ''' Kerto heights in millimetres for HojdStep. Its search only works while the list is
    ''' ascending, and the values match the Kerto heights in the beam catalogue.
    ''' </summary>
    Private m_KertoHojd As New List(Of Int16)
    ''' <summary>
    ''' One kmod value for each load-duration class; KmodTabell maps each enumLoadDurationClass
    ''' member to one field.
    ''' </summary>
    Protected Structure typeKmodRow
        Dim Perm As Single
        Dim Medium As Single
        Dim mShort As Single
        Dim mLong As Single
        Dim Inst As Single
    End Structure

    ''' <summary>
    ''' One kmod row per service class; KmodTabell picks the row from enumServiceClass and the field
    ''' from the load-duration class.
    ''' </summary>
    Protected Structure typeKmodTabell
        Dim eTvarsnitt As enumTvarsnittEc5
        Dim ServiceClass_1 As typeKmodRow
        Dim ServiceClass_2 As typeKmodRow
        Dim ServiceClass_3 As typeKmodRow
    End Structure

    ''' <summary>
    ''' One grade as entered in SkapaTraTabell: strengths such as fmk = 24 for C24 and moduli such
    ''' as E0mean = 11, which CalcSvikt multiplies by 1e6. eTvarsnitt drives Limtra, Kerto and
    ''' Homogent, and eKvalitet is what SetMaterialIndex matches against catalogue entries.
    ''' </summary>
    Protected Structure typeTraData
        Dim Kvalite As String
        Dim fmk As Single
        Dim ft0k As Single
        Dim fc0k As Single
        Dim fc90k As Single
        Dim fvk As Single
        Dim E0mean As Single
        Dim E005 As Single
        Dim G005 As Single
        Dim Gmean As Single
        Dim eTvarsnitt As enumTvarsnittEc5
        Dim eKvalitet As enumKvalitetEc5
    End Structure

    ''' <summary>
    ''' Gives every input field its range, format and default, builds the three tables and the Kerto
    ''' height list, then selects the default catalogue size. The order matters: the picker must be
    ''' filled from TraDataLista before SetBalkDimension, because SetMaterialIndex sets
    ''' Material.Index by position.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Height.MinTal = 0
        Height.MaxTal = 1.9
        Height.FormatTal = "###0"
        Height.num = 0.195

        Bredd.MinTal = 0
        Bredd.MaxTal = 1.9
        Bredd.FormatTal = "###0"
        Bredd.num = 0.045

        Lvok.MinTal = 0
        Lvok.MaxTal = 9.9
        Lvok.FormatTal = "#0.0"
        Lvok.num = 0.4

        Lvuk.MinTal = 0
        Lvuk.MaxTal = 9.9
        Lvuk.FormatTal = "#0.0"
        Lvuk.num = 0.4

        Lky.MinTal = 0
        Lky.MaxTal = 999.9
        Lky.FormatTal = "###0.0"
        Lky.num = 6

        Lkz.MinTal = 0
        Lkz.MaxTal = 999.9
        Lkz.FormatTal = "###0.0"
        Lkz.num = 6

        ' Three climate classes with Index = 1 as the default. ServiceClass casts Index straight
        ' to enumServiceClass, so the picker positions must line up with the enum values.
        Klimatklass.MaxAntal = 3
        Klimatklass.AddItem = "Klass 1, fuktkvot < 12%"
        Klimatklass.AddItem = "Klass 2, fuktkvot < 16%"
        Klimatklass.AddItem = "Klass 3, fuktkvot > 16%"
        Klimatklass.Index = 1

        ' SkapaTraTabell must run before the material picker is filled, and
        ' SkapaListaBalkDimensioner before SetBalkDimension, which reads CurrentBalkDimension as
        ' set there.
        SkapaTraTabell()
        SkapaListaBalkDimensioner()
        SkapaKmodTabell()
        SkjuvDef.Value = False
        ' MaxAntal is set from the table size before the items are added, so all grades fit in the
        ' picker.
        Material.MaxAntal = TraDataLista.Count
        ' Items are added in list order, which keeps picker position i and TraDataLista item i the
        ' same grade.
        For Each t As typeTraData In TraDataLista
            Material.AddItem = t.Kvalite
        Next
        ' Applies the catalogue entry at CurrentBalkDimension. With the list as built, that is
        ' index 7, C24 45×220, so Height becomes 0.22, Bredd 0.045 and Material.Index 6, replacing
        ' the defaults set above.
        SetBalkDimension()

        ' Cleared first so the list holds exactly these ten ascending heights.
        m_KertoHojd.Clear()
        m_KertoHojd.Add(200)
        m_KertoHojd.Add(225)
        m_KertoHojd.Add(260)
        m_KertoHojd.Add(300)
        m_KertoHojd.Add(360)
        m_KertoHojd.Add(400)
        m_KertoHojd.Add(450)
        m_KertoHojd.Add(500)
        m_KertoHojd.Add(600)
        m_KertoHojd.Add(900)

        ' The Boolean result is discarded here; only the calls made on each field by Modifierad
        ' take effect.
        Modifierad()
        ' Medium-term is the starting load-duration class for floor and snow load.
        eFloorLoadAndSnowLoad = enumLoadDurationClass.eMediumtermAction

    End Sub

    ''' <summary>
    ''' All setup is done in Class_Initialize_Renamed, so every derived class starts from the same
    ''' tables and the default C24 45×220 section.
    ''' </summary>
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' The setter has an empty body, so any value assigned is discarded.
    ''' </summary>
    Public WriteOnly Property Id() As Short
        Set
        End Set
    End Property
    ''' <summary>
    ''' 0.045 when the selected grade is glulam, otherwise 0. tftop and tfbottom both return this
    ''' same value, and it follows Material.Index.
    ''' </summary>
    Public ReadOnly Property TF() As Single
        Get
            If Limtra() Then
                Return 0.045
            Else
                Return 0
            End If
        End Get ' Homogena trävirke och KertoS saknar takfasen
    End Property
    Public ReadOnly Property tftop() As Single
        Get
            Return TF
        End Get
    End Property
    Public ReadOnly Property tfbottom() As Single
        Get
            Return TF
        End Get
    End Property
    ''' <summary>
    ''' The deformation factor for the current climate class, from KdefTabell: 0.6, 0.8 or 2.
    ''' </summary>
    Public ReadOnly Property kdef() As Single
        Get
            Return KdefTabell(ServiceClass)
        End Get
    End Property
    Public ReadOnly Property u() As Single
        Get
            Return m_u
        End Get
    End Property
    ''' <summary>
    ''' Casts the picker index directly, so Index 1 becomes whichever enumServiceClass member has
    ''' the value 1.
    ''' </summary>
    Public ReadOnly Property ServiceClass() As enumServiceClass
        Get
            Return CType(Klimatklass.Index, enumServiceClass)
        End Get
    End Property

    Public Function KlimatToolTipText() As String
        Return "(1)permanent uppvärmda (2)ej permanent uppvärmda (3)konstruktioner oskyddade för väta."
    End Function
    Public Function MaterialToolTipText() As String
        Return "Nya beteckning+(gamla) C14(K12), C18(K18), C24(K24), C30(K30), Limträ GL24(L20), GL28, GL32(L30), GL36(L40)."
    End Function
    Public Function ExponeradToolTipText() As String
        Return "För konstruktionsvirke och limträ exponerat för nederbörd och solstrålning"
    End Function

    ''' <summary>
    ''' Rebuilds the catalogue from scratch, with each entry giving width b and height h in metres,
    ''' section type and grade. Entries are grouped by grade and ordered by width and then height,
    ''' and CurrentBalkDimension is captured partway through so that it points at a particular
    ''' entry.
    ''' </summary>
    Private Sub SkapaListaBalkDimensioner()
        BalkDimensioner.Clear()
        ' **** Homogent trävirke C14
        BalkDimensioner.Add(New BalkDimension(0.045, 0.145, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec14))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.17, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec14))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.195, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec14))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.22, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec14))

        ' **** Homogent trävirke C24
        BalkDimensioner.Add(New BalkDimension(0.045, 0.145, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec24))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.17, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec24))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.195, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec24))
        ' Taken before the 45×220 C24 entry is added. At this point Count is 7 (four C14 entries
        ' and three C24 entries), so the default index 7 is C24 45×220.
        CurrentBalkDimension = BalkDimensioner.Count
        BalkDimensioner.Add(New BalkDimension(0.045, 0.22, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec24))

        ' **** Homogent trävirke C30
        BalkDimensioner.Add(New BalkDimension(0.045, 0.145, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec30))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.17, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec30))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.195, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec30))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.22, enumTvarsnittEc5.eHomogent, enumKvalitetEc5.ec30))

        ' GL28cs h=180
        BalkDimensioner.Add(New BalkDimension(0.042, 0.18, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL28cs))
        BalkDimensioner.Add(New BalkDimension(0.042, 0.225, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL28cs))

        ' GL28cs h=270
        BalkDimensioner.Add(New BalkDimension(0.042, 0.27, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL28cs))

        ' GL28cs h=225
        BalkDimensioner.Add(New BalkDimension(0.056, 0.225, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL28cs))
        ' GL28cs h=270
        BalkDimensioner.Add(New BalkDimension(0.056, 0.27, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL28cs))

        ' GL28cs h=270
        BalkDimensioner.Add(New BalkDimension(0.066, 0.27, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL28cs))
        ' GL28cs h=315
        BalkDimensioner.Add(New BalkDimension(0.066, 0.315, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL28cs))

        ' GL30c h=180
        BalkDimensioner.Add(New BalkDimension(0.09, 0.18, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=225
        BalkDimensioner.Add(New BalkDimension(0.09, 0.225, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=270
        BalkDimensioner.Add(New BalkDimension(0.09, 0.27, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=315
        BalkDimensioner.Add(New BalkDimension(0.09, 0.315, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=360
        BalkDimensioner.Add(New BalkDimension(0.09, 0.36, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=405
        BalkDimensioner.Add(New BalkDimension(0.09, 0.405, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))
        BalkDimensioner.Add(New BalkDimension(0.09, 0.45, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=180
        BalkDimensioner.Add(New BalkDimension(0.115, 0.18, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=225
        BalkDimensioner.Add(New BalkDimension(0.115, 0.225, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=270
        BalkDimensioner.Add(New BalkDimension(0.115, 0.27, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=315
        BalkDimensioner.Add(New BalkDimension(0.115, 0.315, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=360
        BalkDimensioner.Add(New BalkDimension(0.115, 0.36, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=405
        BalkDimensioner.Add(New BalkDimension(0.115, 0.405, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=450
        BalkDimensioner.Add(New BalkDimension(0.115, 0.45, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))


        ' GL30c h=495
        BalkDimensioner.Add(New BalkDimension(0.115, 0.495, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=630
        BalkDimensioner.Add(New BalkDimension(0.115, 0.63, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=225
        BalkDimensioner.Add(New BalkDimension(0.14, 0.225, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=270
        BalkDimensioner.Add(New BalkDimension(0.14, 0.27, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=315
        BalkDimensioner.Add(New BalkDimension(0.14, 0.315, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=360
        BalkDimensioner.Add(New BalkDimension(0.14, 0.36, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' GL30c h=405
        BalkDimensioner.Add(New BalkDimension(0.14, 0.405, enumTvarsnittEc5.eLimtra, enumKvalitetEc5.eGL30c))

        ' Kerto-S
        BalkDimensioner.Add(New BalkDimension(0.039, 0.2, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        ' The Kerto heights 0.2 to 0.9 m used here are the same as those in m_KertoHojd, so
        ' stepping the height of a Kerto beam always lands on a catalogue height.
        BalkDimensioner.Add(New BalkDimension(0.045, 0.2, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.051, 0.2, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.057, 0.2, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.063, 0.2, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.075, 0.2, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))

        BalkDimensioner.Add(New BalkDimension(0.039, 0.225, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.225, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.051, 0.225, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.057, 0.225, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.063, 0.225, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.075, 0.225, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))

        BalkDimensioner.Add(New BalkDimension(0.039, 0.26, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.26, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.051, 0.26, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.057, 0.26, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.063, 0.26, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.075, 0.26, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))

        BalkDimensioner.Add(New BalkDimension(0.039, 0.3, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.3, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.051, 0.3, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.057, 0.3, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.063, 0.3, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.075, 0.3, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))

        BalkDimensioner.Add(New BalkDimension(0.039, 0.36, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.36, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.051, 0.36, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.057, 0.36, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.063, 0.36, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.075, 0.36, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))

        BalkDimensioner.Add(New BalkDimension(0.039, 0.4, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.045, 0.4, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.051, 0.4, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.057, 0.4, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.063, 0.4, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.075, 0.4, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))

        BalkDimensioner.Add(New BalkDimension(0.057, 0.45, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.063, 0.45, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.075, 0.45, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))

        BalkDimensioner.Add(New BalkDimension(0.057, 0.5, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.063, 0.5, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.075, 0.5, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))

        BalkDimensioner.Add(New BalkDimension(0.075, 0.6, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))
        BalkDimensioner.Add(New BalkDimension(0.075, 0.9, enumTvarsnittEc5.eLVL, enumKvalitetEc5.eLVL))

    End Sub

    ''' <summary>
    ''' Two-level lookup: the service class chooses the row and the load-duration class chooses the
    ''' field, in the slot given by eTvarsnitt. A class outside the listed cases leaves kmod at 0.
    ''' For example, service class 3 with a medium-term action returns 0.65.
    ''' </summary>
    Protected Function KmodTabell(ByVal eTvarsnitt As enumTvarsnittEc5,
                                  ByVal eLoadDurationClass As enumLoadDurationClass,
                                  ByVal eServiceClass As enumServiceClass) As Single
        Dim kmod As Single
        Select Case eServiceClass
            Case enumServiceClass.eServiceClass_1
                Select Case eLoadDurationClass
                    Case enumLoadDurationClass.ePermanentAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_1.Perm
                    Case enumLoadDurationClass.eLongtermAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_1.mLong
                    Case enumLoadDurationClass.eMediumtermAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_1.Medium
                    Case enumLoadDurationClass.eShorttermAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_1.mShort
                    Case enumLoadDurationClass.eInstantaneousAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_1.Inst
                End Select
            Case enumServiceClass.eServiceClass_2
                Select Case eLoadDurationClass
                    Case enumLoadDurationClass.ePermanentAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_2.Perm
                    Case enumLoadDurationClass.eLongtermAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_2.mLong
                    Case enumLoadDurationClass.eMediumtermAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_2.Medium
                    Case enumLoadDurationClass.eShorttermAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_2.mShort
                    Case enumLoadDurationClass.eInstantaneousAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_2.Inst
                End Select
            Case enumServiceClass.eServiceClass_3
                Select Case eLoadDurationClass
                    Case enumLoadDurationClass.ePermanentAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_3.Perm
                    Case enumLoadDurationClass.eLongtermAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_3.mLong
                    Case enumLoadDurationClass.eMediumtermAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_3.Medium
                    Case enumLoadDurationClass.eShorttermAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_3.mShort
                    Case enumLoadDurationClass.eInstantaneousAction
                        kmod = Kmod_Tabell(eTvarsnitt).ServiceClass_3.Inst
                End Select
        End Select
        Return kmod
    End Function

    ''' <summary>
    ''' Maps service class 1, 2 and 3 to 0.6, 0.8 and 2. Any other value also gives 2.
    ''' </summary>
    Private Function KdefTabell(ByVal eServiceClass As enumServiceClass) As Single
        Dim kd As Single
        Select Case eServiceClass
            Case enumServiceClass.eServiceClass_1
                kd = 0.6
            Case enumServiceClass.eServiceClass_2
                kd = 0.8
            Case enumServiceClass.eServiceClass_3
                kd = 2
            Case Else
                kd = 2
        End Select
        Return kd
    End Function

    ''' <summary>
    ''' Slots 0, 1 and 2 get identical values: 0.6, 0.7, 0.8, 0.9 and 1.1 for permanent to
    ''' instantaneous in classes 1 and 2, and 0.5, 0.55, 0.65, 0.7 and 0.9 in class 3. Only slot 2
    ''' also has its eTvarsnitt field set.
    ''' </summary>
    Private Sub SkapaKmodTabell()
        Kmod_Tabell(2).eTvarsnitt = enumTvarsnittEc5.eHomogent
        Kmod_Tabell(2).ServiceClass_1.Perm = 0.6
        Kmod_Tabell(2).ServiceClass_1.mLong = 0.7
        Kmod_Tabell(2).ServiceClass_1.Medium = 0.8
        Kmod_Tabell(2).ServiceClass_1.mShort = 0.9
        Kmod_Tabell(2).ServiceClass_1.Inst = 1.1
        Kmod_Tabell(2).ServiceClass_2.Perm = 0.6
        Kmod_Tabell(2).ServiceClass_2.mLong = 0.7
        Kmod_Tabell(2).ServiceClass_2.Medium = 0.8
        Kmod_Tabell(2).ServiceClass_2.mShort = 0.9
        Kmod_Tabell(2).ServiceClass_2.Inst = 1.1
        Kmod_Tabell(2).ServiceClass_3.Perm = 0.5
        Kmod_Tabell(2).ServiceClass_3.mLong = 0.55
        Kmod_Tabell(2).ServiceClass_3.Medium = 0.65
        Kmod_Tabell(2).ServiceClass_3.mShort = 0.7
        Kmod_Tabell(2).ServiceClass_3.Inst = 0.9

        Kmod_Tabell(0).ServiceClass_1.Perm = 0.6
        Kmod_Tabell(0).ServiceClass_1.mLong = 0.7
        Kmod_Tabell(0).ServiceClass_1.Medium = 0.8
        Kmod_Tabell(0).ServiceClass_1.mShort = 0.9
        Kmod_Tabell(0).ServiceClass_1.Inst = 1.1
        Kmod_Tabell(0).ServiceClass_2.Perm = 0.6
        Kmod_Tabell(0).ServiceClass_2.mLong = 0.7
        Kmod_Tabell(0).ServiceClass_2.Medium = 0.8
        Kmod_Tabell(0).ServiceClass_2.mShort = 0.9
        Kmod_Tabell(0).ServiceClass_2.Inst = 1.1
        Kmod_Tabell(0).ServiceClass_3.Perm = 0.5
        Kmod_Tabell(0).ServiceClass_3.mLong = 0.55
        Kmod_Tabell(0).ServiceClass_3.Medium = 0.65
        Kmod_Tabell(0).ServiceClass_3.mShort = 0.7
        Kmod_Tabell(0).ServiceClass_3.Inst = 0.9

        Kmod_Tabell(1).ServiceClass_1.Perm = 0.6
        Kmod_Tabell(1).ServiceClass_1.mLong = 0.7
        Kmod_Tabell(1).ServiceClass_1.Medium = 0.8
        Kmod_Tabell(1).ServiceClass_1.mShort = 0.9
        Kmod_Tabell(1).ServiceClass_1.Inst = 1.1
        Kmod_Tabell(1).ServiceClass_2.Perm = 0.6
        Kmod_Tabell(1).ServiceClass_2.mLong = 0.7
        Kmod_Tabell(1).ServiceClass_2.Medium = 0.8
        Kmod_Tabell(1).ServiceClass_2.mShort = 0.9
        Kmod_Tabell(1).ServiceClass_2.Inst = 1.1
        Kmod_Tabell(1).ServiceClass_3.Perm = 0.5
        Kmod_Tabell(1).ServiceClass_3.mLong = 0.55
        Kmod_Tabell(1).ServiceClass_3.Medium = 0.65
        Kmod_Tabell(1).ServiceClass_3.mShort = 0.7
        Kmod_Tabell(1).ServiceClass_3.Inst = 0.9
    End Sub

    ''' <summary>
    ''' One structure variable t is reused for every grade. Each Add stores a copy of the structure,
    ''' and any field not assigned in a block keeps the value from the block before it. The C14
    ''' block sets no G005, for example, so it carries Kerto's 0.4.
    ''' </summary>
    Private Sub SkapaTraTabell()
        Dim t As typeTraData

        t.Kvalite = "Kerto S"
        t.eTvarsnitt = enumTvarsnittEc5.eLVL
        t.eKvalitet = enumKvalitetEc5.eLVL
        t.fmk = 44
        t.ft0k = 35
        t.fc0k = 35
        t.fc90k = 9
        t.fvk = 4.1
        t.E005 = 11.6
        t.G005 = 0.4
        t.E0mean = 13.8
        t.Gmean = 0.6
        TraDataLista.Add(t)

        ' The Kvalite text is what the picker shows and what GetIndataParam matches when restoring
        ' Material.text, so renaming a grade changes how saved input is matched.
        t.Kvalite = "C14"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec14
        t.fmk = 14
        t.ft0k = 7.2
        t.fc0k = 16
        t.fc90k = 2
        t.fvk = 3
        t.E0mean = 7
        t.E005 = 4.7
        t.Gmean = 0.44
        TraDataLista.Add(t)

        t.Kvalite = "C16"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec16
        t.fmk = 16
        t.ft0k = 8.5
        t.fc0k = 17
        t.fc90k = 2.2
        t.fvk = 3.2
        t.E0mean = 8
        t.E005 = 5.4
        t.Gmean = 0.5
        TraDataLista.Add(t)

        t.Kvalite = "C18 (K18)"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec18
        t.fmk = 18
        t.ft0k = 10
        t.fc0k = 18
        t.fc90k = 2.2
        t.fvk = 3.4
        t.E0mean = 9
        t.E005 = 6
        t.Gmean = 0.56
        TraDataLista.Add(t)

        t.Kvalite = "C20"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec20
        t.fmk = 20
        t.ft0k = 11.5
        t.fc0k = 19
        t.fc90k = 2.3
        t.fvk = 3.6
        t.E0mean = 9.5
        t.E005 = 6.4
        t.Gmean = 0.59
        TraDataLista.Add(t)

        t.Kvalite = "C22"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec22
        t.fmk = 22
        t.ft0k = 13
        t.fc0k = 20
        t.fc90k = 2.4
        t.fvk = 3.8
        t.E0mean = 10
        t.E005 = 6.7
        t.Gmean = 0.63
        TraDataLista.Add(t)

        t.Kvalite = "C24 (K24)"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec24
        t.fmk = 24
        t.ft0k = 14.5
        t.fc0k = 21
        t.fc90k = 2.5
        t.fvk = 4
        t.E0mean = 11
        t.E005 = 7.4
        t.Gmean = 0.69
        TraDataLista.Add(t)

        t.Kvalite = "C27"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec27
        t.fmk = 27
        t.ft0k = 16.5
        t.fc0k = 22
        t.fc90k = 2.5
        t.fvk = 4
        t.E0mean = 11.5
        t.E005 = 7.7
        t.G005 = 0.72
        TraDataLista.Add(t)

        t.Kvalite = "C30 (K30)"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec30
        t.fmk = 30
        t.ft0k = 19
        t.fc0k = 24
        t.fc90k = 2.7
        t.fvk = 4
        t.E0mean = 12
        t.E005 = 8
        t.Gmean = 0.75
        TraDataLista.Add(t)

        t.Kvalite = "C35"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec35
        t.fmk = 35
        t.ft0k = 22.5
        t.fc0k = 25
        t.fc90k = 2.7
        t.fvk = 4
        t.E0mean = 13
        t.E005 = 8.7
        t.Gmean = 0.81
        TraDataLista.Add(t)

        t.Kvalite = "C40"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec40
        t.fmk = 40
        t.ft0k = 26
        t.fc0k = 27
        t.fc90k = 2.8
        t.fvk = 4
        t.E0mean = 14
        t.E005 = 9.4
        t.Gmean = 0.88
        TraDataLista.Add(t)

        t.Kvalite = "C45"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec45
        t.fmk = 45
        t.ft0k = 27
        t.fc0k = 27
        t.fc90k = 3.1
        t.fvk = 3.8
        t.E0mean = 15
        t.E005 = 10
        t.G005 = 1
        TraDataLista.Add(t)

        t.Kvalite = "C50"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.ec50
        t.fmk = 50
        t.ft0k = 30
        t.fc0k = 29
        t.fc90k = 3.2
        t.fvk = 3.8
        t.E0mean = 16
        t.E005 = 10.7
        t.G005 = 1
        TraDataLista.Add(t)

        t.Kvalite = "D30"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.eD30
        t.fmk = 30
        t.ft0k = 18
        t.fc0k = 23
        t.fc90k = 8
        t.fvk = 3
        t.E0mean = 10
        t.E005 = 8
        t.G005 = 1
        TraDataLista.Add(t)

        t.Kvalite = "D35"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.eD35
        t.fmk = 35
        t.ft0k = 21
        t.fc0k = 25
        t.fc90k = 8.4
        t.fvk = 3.4
        t.E0mean = 10
        t.E005 = 8.7
        t.G005 = 1
        TraDataLista.Add(t)

        t.Kvalite = "D40"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.eD40
        t.fmk = 40
        t.ft0k = 24
        t.fc0k = 26
        t.fc90k = 8.8
        t.fvk = 3.8
        t.E0mean = 11
        t.E005 = 9.4
        t.G005 = 1
        TraDataLista.Add(t)

        t.Kvalite = "D50"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.eD50
        t.fmk = 50
        t.ft0k = 30
        t.fc0k = 29
        t.fc90k = 9.7
        t.fvk = 4.6
        t.E0mean = 14
        t.E005 = 11.8
        t.G005 = 1
        TraDataLista.Add(t)

        t.Kvalite = "D60"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.eD60
        t.fmk = 60
        t.ft0k = 36
        t.fc0k = 32
        t.fc90k = 10.5
        t.fvk = 5.3
        t.E0mean = 17
        t.E005 = 14.3
        t.G005 = 1
        TraDataLista.Add(t)

        t.Kvalite = "D70"
        t.eTvarsnitt = enumTvarsnittEc5.eHomogent
        t.eKvalitet = enumKvalitetEc5.eD70
        t.fmk = 70
        t.ft0k = 42
        t.fc0k = 34
        t.fc90k = 13.5
        t.fvk = 6
        t.E0mean = 20
        t.E005 = 16.8
        t.G005 = 1
        TraDataLista.Add(t)

        ' Glulam grades have eTvarsnitt = eLimtra, which makes Limtra true, TF 0.045 and the
        ' height step 45 mm.
        t.Kvalite = "GL22c"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL22c
        t.fmk = 22
        t.ft0k = 16
        t.fc0k = 20
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 8.6
        t.G005 = 0.54
        t.E0mean = 10.4
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL24c"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL24c
        t.fmk = 24
        t.ft0k = 17
        t.fc0k = 21.5
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 9.1
        t.G005 = 0.54
        t.E0mean = 11
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL26c"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL26c
        t.fmk = 26
        t.ft0k = 19
        t.fc0k = 23.5
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 10
        t.G005 = 0.54
        t.E0mean = 12
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL28c"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL28c
        t.fmk = 28
        t.ft0k = 19.5
        t.fc0k = 24
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 10.4
        t.G005 = 0.54
        t.E0mean = 12.5
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL28cs"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL28cs
        t.fmk = 28
        t.ft0k = 19.5
        t.fc0k = 24
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 10.4
        t.G005 = 0.54
        t.E0mean = 12.5
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL30c"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL30c
        t.fmk = 30
        t.ft0k = 19.5
        t.fc0k = 24.5
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 10.8
        t.G005 = 0.54
        t.E0mean = 13
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL32c"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL32c
        t.fmk = 32
        t.ft0k = 19.5
        t.fc0k = 24.5
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 11.2
        t.G005 = 0.54
        t.E0mean = 13.5
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL24h"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL24h
        t.fmk = 24
        t.ft0k = 19.2
        t.fc0k = 24
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 9.6
        t.G005 = 0.54
        t.E0mean = 11.5
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL26h"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL26h
        t.fmk = 26
        t.ft0k = 20.8
        t.fc0k = 26
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 10.1
        t.G005 = 0.54
        t.E0mean = 12.1
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL28h"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL28h
        t.fmk = 28
        t.ft0k = 22.4
        t.fc0k = 28
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 10.1
        t.G005 = 0.54
        t.E0mean = 12.6
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL28hs"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL28hs
        t.fmk = 28
        t.ft0k = 22.4
        t.fc0k = 28
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 10.5
        t.G005 = 0.54
        t.E0mean = 13.1
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL30h"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL30h
        t.fmk = 30
        t.ft0k = 24
        t.fc0k = 30
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 11.3
        t.G005 = 0.54
        t.E0mean = 13.6
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "GL32h"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL32h
        t.fmk = 32
        t.ft0k = 25.6
        t.fc0k = 32
        t.fc90k = 2.5
        t.fvk = 3.5
        t.E005 = 11.8
        t.G005 = 0.54
        t.E0mean = 14.2
        t.Gmean = 0.65
        TraDataLista.Add(t)

        ' Shown as L40s and L40c but tagged with the eGL40s and eGL40c enum values, which are what
        ' SetMaterialIndex compares.
        t.Kvalite = "L40s"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL40s
        t.fmk = 30
        t.ft0k = 22.5
        t.fc0k = 29
        t.fc90k = 2.7
        t.fvk = 3.5
        t.E005 = 11.1
        t.G005 = 0.76
        t.E0mean = 13.2
        t.Gmean = 0.65
        TraDataLista.Add(t)

        t.Kvalite = "L40c"
        t.eTvarsnitt = enumTvarsnittEc5.eLimtra
        t.eKvalitet = enumKvalitetEc5.eGL40c
        t.fmk = 30.8
        t.ft0k = 17.6
        t.fc0k = 25.4
        t.fc90k = 2.7
        t.fvk = 3.5
        t.E005 = 10.5
        t.G005 = 0.76
        t.E0mean = 13
        t.Gmean = 0.65
        TraDataLista.Add(t)
    End Sub

    ''' <summary>
    ''' Same as SetBalkDimension: reapplies the catalogue entry at CurrentBalkDimension.
    ''' </summary>
    Public Sub SetDefaultBalkDimension()
        SetBalkDimension()
    End Sub
    ''' <summary>
    ''' CurrentBalkDimension must be a valid index into BalkDimensioner, because List.Item throws
    ''' ArgumentOutOfRangeException otherwise. Height, width and material are all taken from the
    ''' same entry.
    ''' </summary>
    Public Sub SetBalkDimension()
        Height.num = BalkDimensioner.Item(CurrentBalkDimension).h
        Bredd.num = BalkDimensioner.Item(CurrentBalkDimension).b
        SetMaterialIndex(BalkDimensioner.Item(CurrentBalkDimension).eKvalitet)
    End Sub

    ''' <summary>
    ''' Linear search for the first grade whose eKvalitet equals e, counting positions as it goes.
    ''' For ec24 it stops at position 6. If no grade matches, Material.Index is left as it was.
    ''' </summary>
    Private Sub SetMaterialIndex(ByVal e As enumKvalitetEc5)
        Dim i As Integer = 0
        For Each t As typeTraData In TraDataLista
            If t.eKvalitet = e Then
                Material.Index = i
                Exit For
            End If
            i += 1
        Next
    End Sub
    ''' <summary>
    ''' Writes every section input to cyraDex.InputParam under a fixed key; Material is stored by
    ''' its text, not its index. GetIndataParam must use the same keys.
    ''' </summary>
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eTvarsnitt_Tra_rad_Klimatklass, Klimatklass.Index, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Tra_rad_Material, Material.text, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_Tra_rad_Hojd, Height.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_Tra_rad_Bredd, Bredd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lv_Ok, Lvok.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_lv_Uk, Lvuk.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lkx, Lky.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lky, Lkz.num, 0, 0)
        SviktStyvhet.SetIndataParam()
    End Sub
    ''' <summary>
    ''' Reverses SetIndataParam. Material is restored through its text, so it depends on the Kvalite
    ''' strings staying unchanged, and the Modifierad call at the end discards its result.
    ''' </summary>
    Public Sub GetIndataParam()
        Klimatklass.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eTvarsnitt_Tra_rad_Klimatklass, 0, 0)
        Material.text = cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Tra_rad_Material, 0, 0)
        Height.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_Tra_rad_Hojd, 0, 0)
        Bredd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_Tra_rad_Bredd, 0, 0)
        Lvok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lv_Ok, 0, 0)
        Lvuk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_lv_Uk, 0, 0)
        Lky.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lkx, 0, 0)
        Lkz.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lky, 0, 0)
        SviktStyvhet.GetIndataParam()
        Modifierad()
    End Sub
    ''' <summary>
    ''' Writes the inputs to InputParam only when some field reports a change, and tells the caller
    ''' whether it wrote.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        If Modifierad() Then
            SetIndataParam()
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Uses Or rather than OrElse, so Modifierad is evaluated on every field even after one has
    ''' already returned True.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return Klimatklass.Modifierad() Or
        Material.Modifierad() Or
        Height.Modifierad() Or
        Bredd.Modifierad() Or
        Lvok.Modifierad() Or
        Lvuk.Modifierad() Or
        Lky.Modifierad() Or Lkz.Modifierad() Or Exponerad.Modifierad() Or StagadVeka.Modifierad() Or SviktStyvhet.Modifierad() Or
        SkjuvDef.Modifierad
    End Function

    ''' <summary>
    ''' Steps the height up by one increment; see HojdStep. The result is always True.
    ''' </summary>
    Public Function OkaHojd() As Boolean
        Return HojdStep(True)
    End Function

    Public Function MinskaHojd() As Boolean
        Return HojdStep(False)
    End Function

    Public Function Height2() As Single
        Return Height.num
    End Function

    ''' <summary>
    ''' Steps Height one increment up or down in whole millimetres. Kerto moves between the heights
    ''' in m_KertoHojd, glulam moves by 45 mm and other timber by 25 mm, down to a floor of 70 mm.
    ''' For example, glulam at 225 goes up to 270, and solid timber at 195 goes down to 170.
    ''' </summary>
    Private Function HojdStep(ByVal oka As Boolean) As Boolean
        Dim h As Int32, idx As Int32, hstep As Int32
        ' h is an Int32 in millimetres and is converted back to metres at the end.
        h = Height.nummm
        If Limtra() Then
            hstep = 45
        Else
            hstep = 25
        End If
        If oka = True Then
            If Kerto() Then
                idx = 0
                ' Takes the first listed height above h. At 900 or above nothing matches, so h
                ' stays the same.
                For Each hm As Int16 In m_KertoHojd
                    If hm > h Then
                        h = hm
                        Exit For
                    End If
                Next
            Else
                h += hstep
            End If
        Else
            'Minska höjden
            If Kerto() Then
                ' Walks down from the tallest height while the listed value is at least h. For h =
                ' 300 it stops on 260. It never goes below index 0, so h = 200 stays 200, and a
                ' height under 200 becomes 200.
                idx = m_KertoHojd.Count - 1
                Do While (m_KertoHojd(idx) >= h And idx > 0)
                    idx -= 1
                Loop
                h = m_KertoHojd(idx)
            Else
                h -= hstep
                ' Non-Kerto heights never drop below 70 mm.
                If h < 70 Then
                    h = 70
                End If
            End If
        End If
        ' Back to metres, e.g. 270 becomes 0.27.
        Height.num = System.Convert.ToSingle(h / 1000)
        Return True

    End Function

    Public Function Kvalite() As String
        Return Material.text
    End Function

    ''' <summary>
    ''' Limtra, Kerto and Homogent read TraDataLista at Material.Index, so the index must be in
    ''' range or List.Item throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Function Limtra() As Boolean
        Return TraDataLista.Item(Material.Index).eTvarsnitt = enumTvarsnittEc5.eLimtra
    End Function
    Public Function Kerto() As Boolean
        Return TraDataLista.Item(Material.Index).eTvarsnitt = enumTvarsnittEc5.eLVL
    End Function
    Public Function Homogent() As Boolean
        Return TraDataLista.Item(Material.Index).eTvarsnitt = enumTvarsnittEc5.eHomogent
    End Function

End Class
