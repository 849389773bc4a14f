''' <summary>
''' Stores the inputs for adding second-order effects to a column's first-order design moment about
''' two axes, and computes the amplified moment for each axis by one of five methods chosen through
''' Metod.Index. The constructor creates every input object before the initializer fills in
''' defaults. MEd2ordnx_x and MEd2ordny_y select the method. The stiffness option sets the boundary
''' and bracing fields from Randvillkor.Index and calls MEd2, whose effective length and critical
''' load come back through the read-only properties. SetIndataParam and GetIndataParam copy the
''' inputs to and from cyraDex.InputParam under matching keys, Modifierad combines every change
''' flag, and Report writes the method and its inputs to cyraDex.Doc.
''' </summary>
Public Class clsMd2ordning
    Public Metod As clsAlternativLista
    Public Betong As clsConcrete
    Public FI_betong As clsFlyttal
    Public FI_grund As clsFlyttal
    Public Areac As clsFlyttal
    Public Areas As clsFlyttal
    Public lengd As clsFlyttal
    Public RotVekhetx_x As clsFlyttal
    Public RotVekhety_y As clsFlyttal
    Public Icx_x As clsFlyttal
    Public Icy_y As clsFlyttal
    Public Isx_x As clsFlyttal
    Public Isy_y As clsFlyttal
    Public Nbx_x As clsFlyttal
    Public Nby_y As clsFlyttal
    Public Randvillkor As clsAlternativLista

    Public Randvillkor_uppe As enumRandvillkor
    Public Randvillkor_nere As enumRandvillkor
    Public Bracing As enumBracing
    Public Momentdistribution As enumMomentdistribution

    ''' <summary>
    ''' These hold the results of the last MEd2ordnx_x or MEd2ordny_y call: the buckling load and
    ''' effective length for each axis. Method 4 sets only the NB value, method 3 sets both through
    ''' MEd2's ByRef arguments, and methods 0 to 2 leave them as they were.
    ''' </summary>
    Private mNB_x_x As Single
    Private mL0_x_x As Single
    Private mNB_y_y As Single
    Private mL0_y_y As Single
    ''' <summary>
    ''' Betong.Ecm is multiplied by 1e6, which the name gives as GPa to kPa, so that it combines in
    ''' MEd2 with a steel modulus of 200000000 on the same scale.
    ''' </summary>
    Private Const gpa2kpa As Double = 1000000.0R
    Private Const Es As Integer = 200000000
    ''' <summary>
    ''' These are partial factors: MEd2 divides fck by gamma to get fcd, and Ecm by gammacE to get
    ''' Ecd.
    ''' </summary>
    Private Const gamma As Double = 1.5R
    Private Const gammacE As Double = 1.2R

    ''' <summary>
    ''' This sets properties on objects that the constructor has already created, so it must run
    ''' after them. Randvillkor starts at option 2 and Metod at option 0, which adds no moment.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        'Set default values
        FI_betong.num = 1.266
        FI_betong.MinTal = 0
        FI_betong.MaxTal = 99

        FI_betong.FormatTal = "0.000"
        FI_grund.num = 2
        FI_grund.MinTal = 0
        FI_grund.MaxTal = 99

        FI_grund.FormatTal = "0.000"
        RotVekhetx_x.base = 9
        RotVekhetx_x.Precision = 5
        RotVekhetx_x.num = 6.92E-11
        RotVekhetx_x.MinTal = 0
        RotVekhetx_x.MaxTal = 99

        RotVekhety_y.base = 9
        RotVekhety_y.Precision = 5
        RotVekhety_y.num = 6.92E-11
        RotVekhety_y.MinTal = 0
        RotVekhety_y.MaxTal = 99

        Areac.num = 2.545
        Areac.MinTal = 0
        Areac.MaxTal = 99

        Areac.FormatTal = "0.0000"
        Areas.num = 0.0363
        Areas.MinTal = 0
        Areas.MaxTal = 99

        Areas.FormatTal = "0.0000"
        lengd.num = 11.69
        lengd.MinTal = 0
        lengd.MaxTal = 99

        Icx_x.num = 0.515
        Icx_x.MinTal = 0
        Icx_x.MaxTal = 99

        Icx_x.FormatTal = "0.0000"
        Icy_y.num = 0.515
        Icy_y.MinTal = 0
        Icy_y.MaxTal = 99

        Icy_y.FormatTal = "0.0000"
        Isx_x.num = 0.011
        Isx_x.MinTal = 0
        Isx_x.MaxTal = 99

        Isx_x.FormatTal = "0.0000"
        Isy_y.num = 0.011
        Isy_y.MinTal = 0
        Isy_y.MaxTal = 99

        Isy_y.FormatTal = "0.0000"
        Nbx_x.MinTal = 0
        Nbx_x.MaxTal = 9999999
        Nbx_x.num = 30000
        Nbx_x.FormatTal = "0"

        Nby_y.MinTal = 0
        Nby_y.MaxTal = 9999999
        Nby_y.num = 30000
        Nby_y.FormatTal = "0"

        ' In both MEd2ordn functions, every one of the three options fixes the bottom and pins the
        ' top; the options differ only in bracing.
        Randvillkor.MaxAntal = 2
        Randvillkor.AddItem = "Fjäder nere, ostagad uppe"
        Randvillkor.AddItem = "Fjäder nere, stagad uppe"
        Randvillkor.AddItem = "Fjäder nere, stagad uppe i tvärled"
        Randvillkor.Index = 2

        Momentdistribution = enumMomentdistribution.eSymmetrictriangular

        ' The option order is the Select Case key, 0 to 4, in both MEd2ordn functions and in
        ' Report, so inserting or reordering items changes which calculation runs.
        Metod.MaxAntal = 5
        Metod.AddItem = "Inget tilläggsmoment"
        Metod.AddItem = "5 % tilläggsmoment"
        Metod.AddItem = "10 % tilläggsmoment"
        Metod.AddItem = "Enligt Ec 2 5.8.7"
        Metod.AddItem = "Enligt Ec 2 ekv. 5.28"
        Metod.Index = 0
    End Sub

    ''' <summary>
    ''' Each object must exist before Class_Initialize_Renamed, called at the end, writes to its
    ''' properties.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Metod = New clsAlternativLista
        Betong = New clsConcrete
        FI_betong = New clsFlyttal
        FI_grund = New clsFlyttal
        Areac = New clsFlyttal
        Areas = New clsFlyttal
        lengd = New clsFlyttal
        RotVekhetx_x = New clsFlyttal
        RotVekhety_y = New clsFlyttal
        Icx_x = New clsFlyttal
        Icy_y = New clsFlyttal
        Isx_x = New clsFlyttal
        Isy_y = New clsFlyttal
        Nbx_x = New clsFlyttal
        Nby_y = New clsFlyttal
        Randvillkor = New clsAlternativLista

        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' These expose the private result fields written by the last moment calculation.
    ''' </summary>
    Public ReadOnly Property NB_y_y As Single
        Get
            Return mNB_y_y
        End Get
    End Property

    Public ReadOnly Property L0_y_y As Single
        Get
            Return mL0_y_y
        End Get
    End Property

    Public ReadOnly Property NB_x_x As Single
        Get
            Return mNB_x_x
        End Get
    End Property

    Public ReadOnly Property L0_x_x As Single
        Get
            Return mL0_x_x
        End Get
    End Property

    ''' <summary>
    ''' Returns the x_x design moment including second-order effects, for axial force NEd, design
    ''' moment M0Edx and quasi-permanent moment M0Eqpx. Options 0 to 2 scale M0Edx by 1, 1.05 or
    ''' 1.1. An index outside 0 to 4 matches no case, so the function returns 0.
    ''' </summary>
    Public Function MEd2ordnx_x(ByVal NEd As Single, ByVal M0Edx As Single, ByVal M0Eqpx As Single) As Single

        Select Case Metod.Index
            Case 0
                Return M0Edx

            Case 1
                Return M0Edx * 1.05

            Case 2
                Return M0Edx * 1.1

            Case 4
                Dim Res As Double
                ' The factor comes from the entered buckling load. With Nbx_x = 30000, NEd = 10000
                ' and M0Edx = 100, the factor is 1 + 1/(3 - 1) = 1.5, giving 150. As NEd
                ' approaches Nbx_x the denominator tends to zero and the result grows without
                ' bound.
                Res = M0Edx * (1.0 + (1.0 / (Nbx_x.num / NEd - 1.0F)))
                mNB_x_x = Nbx_x.num
                Return Res

            Case 3
                Dim fck As Single
                Dim Ecm As Single
                ' Both Betong values are rescaled before MEd2 uses them. MEd2 compares fck with
                ' 20000 and adds Ecm-based stiffness to 200000000-based steel stiffness, so both
                ' values must be on this scaled basis.
                fck = Betong.fck * 1000.0
                Ecm = Betong.Ecm * gpa2kpa
                ' For x_x, option 0 is unbraced and options 1 and 2 are braced. An index outside 0
                ' to 2 leaves the fields as the previous call of either axis set them.
                Select Case Randvillkor.Index
                    Case 0
                        Randvillkor_nere = enumRandvillkor.eFastInspannning
                        Randvillkor_uppe = enumRandvillkor.eLedad
                        Bracing = enumBracing.eUnbraced

                    Case 1
                        Randvillkor_nere = enumRandvillkor.eFastInspannning
                        Randvillkor_uppe = enumRandvillkor.eLedad
                        Bracing = enumBracing.eBraced

                    Case 2
                        Randvillkor_nere = enumRandvillkor.eFastInspannning
                        Randvillkor_uppe = enumRandvillkor.eLedad
                        Bracing = enumBracing.eBraced
                End Select

                ' mL0_x_x and mNB_x_x are passed ByRef, so MEd2 writes this axis's effective
                ' length and critical load into them.
                Return MEd2(FI_betong.num, M0Eqpx, M0Edx, NEd, FI_grund.num, RotVekhetx_x.num, lengd.num, fck, Areac.num, _
                            Ecm, Icx_x.num, 200000000, Isx_x.num, Randvillkor_nere, Randvillkor_uppe, Bracing, Momentdistribution, _
                            mL0_x_x, mNB_x_x)
        End Select
    End Function

    ''' <summary>
    ''' Works the same way as MEd2ordnx_x for the y_y axis, using Nby_y, RotVekhety_y, Icy_y and
    ''' Isy_y and writing mNB_y_y and mL0_y_y.
    ''' </summary>
    Public Function MEd2ordny_y(ByVal NEd As Single, ByVal M0Edy As Single, ByVal M0Eqpy As Single) As Single

        Select Case Metod.Index
            Case 0
                Return M0Edy

            Case 1
                Return M0Edy * 1.05

            Case 2
                Return M0Edy * 1.1

            Case 4
                Dim Res As Double
                Res = M0Edy * (1.0 + (1.0 / (Nby_y.num / NEd - 1.0F)))
                mNB_y_y = Nby_y.num
                Return Res

            Case 3
                Dim fck As Single
                Dim Ecm As Single
                fck = Betong.fck * 1000.0
                Ecm = Betong.Ecm * gpa2kpa
                ' Unlike x_x, option 2 is unbraced here, so that option braces the column about
                ' x_x only.
                Select Case Randvillkor.Index
                    Case 0
                        Randvillkor_nere = enumRandvillkor.eFastInspannning
                        Randvillkor_uppe = enumRandvillkor.eLedad
                        Bracing = enumBracing.eUnbraced
                

                    Case 1
                        Randvillkor_nere = enumRandvillkor.eFastInspannning
                        Randvillkor_uppe = enumRandvillkor.eLedad
                        Bracing = enumBracing.eBraced
                        

                    Case 2
                        Randvillkor_nere = enumRandvillkor.eFastInspannning
                        Randvillkor_uppe = enumRandvillkor.eLedad
                        Bracing = enumBracing.eUnbraced
                End Select
                Return MEd2(FI_betong.num, M0Eqpy, M0Edy, NEd, FI_grund.num, RotVekhety_y.num, lengd.num, fck, Areac.num, Ecm, _
                             Icy_y.num, 200000000, Isy_y.num, Randvillkor_nere, Randvillkor_uppe, Bracing, Momentdistribution, _
                             mL0_y_y, mNB_y_y)              'enligt Eurocode 2 2:a ordningens analys
        End Select
    End Function

    ''' <summary>
    ''' Computes the stiffness-based second-order moment. It starts from a nominal stiffness and
    ''' iterates it against the slenderness it implies, which yields the effective length L0 and the
    ''' stiffness Ed_nom. It then returns M0Ed amplified through the critical load Ncr, and also
    ''' returns L0 and Ncr ByRef.
    ''' </summary>
    Private Function MEd2(ByVal FI_betong As Single, ByVal M0Eqp As Single, ByVal M0Ed As Single, ByVal NEd As Single, _
                           ByVal FI_grund As Single, ByVal RotVekhet As Single, ByVal Lc As Single, ByVal fck As Single, _
                           ByVal Ac As Single, ByVal Ecm As Single, ByVal Ic As Single, ByVal Es As Single, _
                           ByVal I_s As Single, ByVal Randvillkor_nere As enumRandvillkor, _
                           ByVal Randvillkor_uppe As enumRandvillkor, ByVal Bracing As enumBracing, _
                           ByVal Momentdistribution As enumMomentdistribution, ByRef L0 As Single, _
                           ByRef Ncr As Single) As Single
        'ndata
        'Indata NY
        'FI_betong
        'FI_grund
        'RotVekhet
        'Lc                             fck
        'Ac                             Ecm
        'Ic         Es          Is
        'Beräkningar ur ndata
        Dim k_fi As Single
        ' Scales the creep coefficient by the ratio of quasi-permanent to design moment. An M0Ed
        ' of zero makes this value non-finite.
        k_fi = FI_betong * System.Math.Abs(M0Eqp / M0Ed)

        Dim k_r As Single
        k_r = 1.0!

        Dim ke1 As Single
        Dim ke2 As Single

        Dim beta As Single
        ' For fck = 30000 on the scaled basis, beta = sqrt(1.5), about 1.22.
        beta = System.Math.Sqrt(fck / 20000.0!)

        Dim fcd As Single
        fcd = fck / gamma

        Dim n As Single
        Dim epsd As Single
        Dim epsd_red As Single
        ' This is the relative axial force. The first stiffness guess uses epsd = 0.1 * n, capped
        ' at 0.2.
        n = NEd / (Ac * fcd)

        epsd = System.Math.Min(n * 0.1, 0.2)

        epsd_red = beta * epsd / (1.0F + k_fi)

        Dim Ecd As Single

        Ecd = Ecm / gammacE

        Dim Enom As Single
        ' Nominal stiffness is the reduced concrete part plus the steel part, with k_r fixed at 1.
        ' It is only the starting value for the search below.
        Enom = epsd_red * Ecd * Ic + k_r * Es * I_s

        Dim Ed_nom As Single

        ' Each pass computes L0 from the current Enom, raises Enom by step times itself, and
        ' computes Ed_nom from that L0. When Enom overtakes Ed_nom, the increment is undone and
        ' the step cut tenfold, until it is about 0.0001. The loop ends because Enom grows
        ' geometrically while the 0.2 cap on epsd bounds Ed_nom.
        Dim [step] As Single = 0.1F
        Do
            Select Case Randvillkor_nere
                Case enumRandvillkor.eFastInspannning
                    ' A fixed end gets a flexibility of (1 + FI_grund) * RotVekhet * Enom / Lc,
                    ' floored at 0.1. A pinned end gets 1e30, which makes each L0 formula reach
                    ' its pinned-end limit.
                    ke1 = System.Math.Max(0.1, (1.0F + FI_grund) * RotVekhet * Enom / Lc)
                Case enumRandvillkor.eLedad
                    ke1 = 1.0E+30!
            End Select

            Select Case Randvillkor_uppe
                Case enumRandvillkor.eFastInspannning
                    ke2 = System.Math.Max(0.1, (1.0F + FI_grund) * RotVekhet * Enom / Lc)
                Case enumRandvillkor.eLedad
                    ke2 = 1.0E+30!
            End Select

            Select Case Bracing
                Case enumBracing.eBraced
                    ' With a pinned top the second factor tends to 2. With the bottom at the 0.1
                    ' floor, L0 = 0.5 * Lc * sqrt(1.182 * 2), about 0.77 Lc, or about 8.99 for the
                    ' default length of 11.69.
                    L0 = 0.5 * Lc * System.Math.Sqrt((1.0 + ke1 / (0.45 + ke1)) * (1.0 + ke2 / (0.45 + ke2)))

                Case enumBracing.eUnbraced
                    ' With a pinned top, the first expression tends to sqrt(1 + 10 * ke1) and the
                    ' second to 2 * (1 + ke1/(1 + ke1)). For ke1 = 0.1 these are about 1.41 and
                    ' 2.18, so L0 is about 2.18 Lc.
                    L0 = Lc * System.Math.Max(System.Math.Sqrt(1.0F + 10.0F * ke1 * ke2 / (ke1 + ke2)), _
                           (1.0F + ke1 / (1.0F + ke1)) * (1.0F + ke2 / (1.0F + ke2)))
            End Select

            ' The radius of gyration, sqrt(Ic/Ac), gives the slenderness L0 / i, which drives the
            ' updated epsd.
            Dim i As Single
            i = System.Math.Sqrt(Ic / Ac)

            Dim lambda As Single
            lambda = L0 / i

            epsd = System.Math.Min(n * lambda / 170.0F, 0.2)        'Eklekv enligt kap 4.4.1.4 (2)
            epsd_red = beta * epsd / (1.0F + k_fi)                   'Eklekv enligt kap 4.4.1.4 (delta)
            Enom = Enom + [step] * Enom

            Ed_nom = epsd_red * Ecd * Ic + k_r * Es * I_s
            ' On overshoot only Enom and the step change. Ed_nom and L0 keep their values from
            ' this pass, and Ncr uses them after the loop.
            If Enom > Ed_nom Then
                Enom = Enom - [step] * Enom
                [step] = [step] / 10.0F
            End If
        Loop Until [step] <= 0.0001
        'kap 5.8.7
        '
        'Pin_pin          1.0          12           2.46
        'Pin_fix          0.7          8.14         4.9
        'Fix_fix          0.5          6.00         6.58
        'Pin_free         2.0          96           0.616
        'Fix_free         3.0          216          0.273
        'Fix_pin          0.7          8.14         4.9
        'Free_free        1.0          12           2.46

        Dim c As Single
        ' c depends on the shape of the first-order moment. Momentdistribution defaults to
        ' symmetric triangular, which gives c = 12.
        Select Case Momentdistribution
            Case enumMomentdistribution.eConstant
                c = 8.0

            Case enumMomentdistribution.eParabolic
                c = 9.6

            Case enumMomentdistribution.eSymmetrictriangular
                c = 12.0
        End Select

        Dim K As Single
        ' K = pi^2 / c, which is about 0.822 for c = 12, 1.028 for 9.6 and 1.234 for 8.
        K = System.Math.Pow(System.Math.PI, 2.0R) / c

        Ncr = System.Math.PI ^ 2.0R * Ed_nom / L0 ^ 2.0R     'eq. 5.27

        ' With Ncr = 3 * NEd and c = 12, the factor is 1 + 0.822/2, about 1.41. An Ncr equal to
        ' NEd makes the denominator zero, and a smaller Ncr makes it negative.
        MEd2 = M0Ed * (1.0F + K / (Ncr / NEd - 1.0F))     'Moment enligt Eurocode 2 2:a ordningens analys
        Exit Function
    End Function

    ''' <summary>
    ''' Writes each input under its own key, with Betong first and the two option lists stored as
    ''' integer indexes. Momentdistribution and the boundary and bracing fields are not among the
    ''' stored values.
    ''' </summary>
    Public Sub SetIndataParam()
        Betong.SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_FI_betong, FI_betong.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_FI_grund, FI_grund.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_Areac, Areac.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_Areas, Areas.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_Lengd, lengd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_RotVekhetx_x, RotVekhetx_x.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_RotVekhety_y, RotVekhety_y.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_Icx_x, Icx_x.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_Icy_y, Icy_y.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_Isx_x, Isx_x.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_Isy_y, Isy_y.num, 0, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLastKomb_MEd2_Randvillkor, Randvillkor.Index, 0, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLastKomb_MEd2_Metod, Metod.Index, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_Nbx_x, Nbx_x.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_Nby_y, Nby_y.num, 0, 0)
    End Sub

    ''' <summary>
    ''' Reads back the same keys that SetIndataParam writes, so any key added there must be added
    ''' here too.
    ''' </summary>
    Public Sub GetIndataParam()
        Betong.GetIndataParam()
        FI_betong.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_FI_betong, 0, 0)
        FI_grund.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_FI_grund, 0, 0)
        Areac.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_Areac, 0, 0)
        Areas.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_Areas, 0, 0)
        lengd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_Lengd, 0, 0)
        RotVekhetx_x.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_RotVekhetx_x, 0, 0)
        RotVekhety_y.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_RotVekhety_y, 0, 0)
        Icx_x.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_Icx_x, 0, 0)
        Icy_y.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_Icy_y, 0, 0)
        Isx_x.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_Isx_x, 0, 0)
        Isy_y.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_Isy_y, 0, 0)
        Randvillkor.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLastKomb_MEd2_Randvillkor, 0, 0)
        Metod.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLastKomb_MEd2_Metod, 0, 0)
        Nbx_x.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_Nbx_x, 0, 0)
        Nby_y.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_Nby_y, 0, 0)
    End Sub

    ''' <summary>
    ''' VB's Or evaluates every operand, so each Modifierad is read even after one returns True. The
    ''' result is True if any input has changed.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return Metod.Modifierad Or Betong.Modifierad Or FI_betong.Modifierad Or FI_grund.Modifierad Or Areac.Modifierad _
Or Areas.Modifierad Or lengd.Modifierad Or RotVekhetx_x.Modifierad Or RotVekhety_y.Modifierad Or Icx_x.Modifierad _
Or Icy_y.Modifierad Or Isx_x.Modifierad Or Isy_y.Modifierad Or Nbx_x.Modifierad Or Nby_y.Modifierad Or Randvillkor.Modifierad
    End Function

    ''' <summary>
    ''' In MEd2, eBraced selects the 0.45-based L0 formula, and eUnbraced selects the larger of two
    ''' L0 expressions.
    ''' </summary>
    Public Enum enumBracing
        eBraced = 0
        eUnbraced = 1
    End Enum

    ''' <summary>
    ''' In MEd2 these select c as 8, 9.6 or 12, in enum order.
    ''' </summary>
    Public Enum enumMomentdistribution
        eConstant = 0
        eParabolic = 1
        eSymmetrictriangular = 2
    End Enum

    ''' <summary>
    ''' In MEd2, eFastInspannning gives an end flexibility computed from the rotational stiffness,
    ''' and eLedad gives a flexibility of 1e30.
    ''' </summary>
    Public Enum enumRandvillkor
        eFastInspannning = 0
        eLedad = 1
    End Enum

    ''' <summary>
    ''' Writes a heading and the chosen method to cyraDex.Doc. Options 3 and 4 also list the inputs
    ''' their calculation reads, while options 0 to 2 print only the method name.
    ''' </summary>
    Public Sub Report()
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText("Tillägg för andra ordningens teori..@")
        cyraDex.Doc.AddRows(1)
        Select Case Metod.Index
            Case 0
                cyraDex.Doc.AddText("Inget tilläggsmoment")

            Case 1
                cyraDex.Doc.AddText("5% tilläggsmoment")

            Case 2
                cyraDex.Doc.AddText("10% tilläggsmoment")

            Case 3
                cyraDex.Doc.AddText("Enligt Ec2 5.87..@")
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "Betong....................................", Betong.Desc())
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "FI betong.................................", FI_betong.txt)
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "FI grund..................................", FI_grund.txt)
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "Rotations vekhet x_x......................", RotVekhetx_x.txt & "*10^-9")
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "Rotations vekhet y_y......................", RotVekhety_y.txt & "*10^-9")
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "Randvillkor...............................", Randvillkor.text)
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "Pelarlängd................................", lengd.txt)
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "Ac........................................", Areac.txt & " m²")
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "As........................................", Areas.txt & " m²")
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "Icx_x.....................................", Icx_x.txt & " m4")
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "Icy_y.....................................", Icy_y.txt & " m4")
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "Isx_x.....................................", Isx_x.txt & " m4")
                cyraDex.Doc.AddWrite(New String() {"A", "T45", "A"}, "Isy_y.....................................", Isy_y.txt & " m4")

            Case 4
                cyraDex.Doc.AddText("Enligt Ec2 ekv 5.28..@")
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddWrite(New String() {"A", "T18", "A"}, "Nbx_x.....................................", Nbx_x.txt & " kN")
                cyraDex.Doc.AddWrite(New String() {"A", "T18", "A"}, "Nby_y.....................................", Nby_y.txt & " kN")
        End Select
    End Sub
End Class
