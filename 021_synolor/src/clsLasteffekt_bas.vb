''' <summary>
''' Holds the base-plate geometry for the load-effect input, moves it to and from the shared
''' cyraDex.InputParam store, and turns it into load records in Snittkrafter. Each quantity is a
''' clsFlyttal whose num carries the value; its MinTal, MaxTal and FormatTal are fixed at
''' construction. SetIndataParam and GetIndataParam first delegate to Grundplatta, Snittkrafter and
''' Md2ordning and then handle the local values, so both must use the same keys and indices.
''' Landfaste appends self-weight, earth-pressure and surcharge records, and RapportLasteffekter
''' prints every record as one table row.
''' </summary>
Public Class clsLasteffekt_bas
    Public BX As New synolor.clsFlyttal
    Public BY As New synolor.clsFlyttal
    Public xpc As New synolor.clsFlyttal
    Public ypc As New synolor.clsFlyttal
    Public xm_left As New synolor.clsFlyttal
    Public xm_right As New synolor.clsFlyttal
    Public xv_left As New synolor.clsFlyttal
    Public xv_right As New synolor.clsFlyttal
    Public t_mur As New synolor.clsFlyttal
    Public by_mur As New synolor.clsFlyttal
    Public FilePath As String

    Public Md2ordning As New synolor.clsMd2ordning 'Klass att hålla reda på eventuella förutbestämda grundplattemoment
    Public Snittkrafter As New clsSnittKrafter
    Public Grundplatta As New synolor.clsGrundplatta
    Public Brigade As New synolor.clsReadBrigadeOutputFile
    Public LasteffektFromCsv As New synolor.clsReadLasteffektFromCsv

    ''' <summary>
    ''' The defaults give a 4 by 7.5 plate with xpc 2 and ypc 3.75, which is the centre point of
    ''' that plate.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        With BX
            .MinTal = 0 : .MaxTal = 20 : .FormatTal = "#.0" : .num = 4
        End With

        With BY
            .MinTal = 0 : .MaxTal = 20 : .FormatTal = "#.0" : .num = 7.5
        End With

        With t_mur
            .MinTal = 0.2 : .MaxTal = 9.9 : .FormatTal = "#0.00" : .num = 0.8
        End With

        With by_mur
            .MinTal = 0.5 : .MaxTal = 20 : .FormatTal = "#0.00" : .num = 7
        End With

        With xpc
            .MinTal = 0 : .MaxTal = 20 : .FormatTal = "#.00" : .num = 2
        End With

        With ypc
            .MinTal = 0 : .MaxTal = 20 : .FormatTal = "#.00" : .num = 3.75
        End With

        With xm_left
            .MinTal = 0 : .MaxTal = 20 : .FormatTal = "#.00" : .num = 0
        End With
        With xm_right
            .MinTal = 0 : .MaxTal = 20 : .FormatTal = "#.00" : .num = 0
        End With
        With xv_left
            .MinTal = 0 : .MaxTal = 20 : .FormatTal = "#.00" : .num = 0
        End With
        With xv_right
            .MinTal = 0 : .MaxTal = 20 : .FormatTal = "#.00" : .num = 0
        End With

    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Public Overridable Sub SetIndataParam()
        Grundplatta.SetIndataParam()
        Snittkrafter.SetIndataParam()
        Md2ordning.SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_lx, BX.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_ly, BY.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_Xpc, xpc.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_Ypc, ypc.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_tmur_ok, t_mur.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_bymur, by_mur.num, 0, 0)
        ' These four values share one key and differ only in the index 0 to 3. GetIndataParam
        ' reads them back by the same indices, so the two methods must stay in step.
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_xdim_rad, xm_left.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_xdim_rad, xm_right.num, 1, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_xdim_rad, xv_left.num, 2, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_xdim_rad, xv_right.num, 3, 0)

    End Sub

    Public Overridable Sub GetIndataParam()
        Grundplatta.GetIndataParam()
        Snittkrafter.GetIndataParam()
        Md2ordning.GetIndataParam()
        BX.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_lx, 0, 0)
        BY.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_ly, 0, 0)
        xpc.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_Xpc, 0, 0)
        ypc.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_Ypc, 0, 0)
        t_mur.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_tmur_ok, 0, 0)
        by_mur.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_bymur, 0, 0)
        xm_left.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_xdim_rad, 0, 0)
        xm_right.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_xdim_rad, 1, 0)
        xv_left.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_xdim_rad, 2, 0)
        xv_right.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_xdim_rad, 3, 0)

    End Sub
    Public Function Modifierad() As Boolean
        ' VB Or evaluates every operand; the result is True when any sub-object or local value
        ' reports a change.
        Modifierad = (Grundplatta.Modifierad) Or
                     (Snittkrafter.Modifierad) Or
                         (Md2ordning.Modifierad) Or
                             (BX.Modifierad) Or
                                (BY.Modifierad) Or
                                    (xpc.Modifierad) Or
                                        (ypc.Modifierad) Or
                                        (t_mur.Modifierad) Or (by_mur.Modifierad) Or
                                            (xm_left.Modifierad) Or
                                                (xm_right.Modifierad) Or
                                                    (xv_left.Modifierad) Or
                                                        (xv_right.Modifierad)
    End Function

    ''' <summary>
    ''' Appends records starting at the count held by cyraDex.Construction.Lasteffekt.Snittkrafter,
    ''' then writes the new total to this object's Snittkrafter. Sign 0 gives five records and 1 or
    ''' -1 gives eight. Any other nonzero value gives seven, because the earth-pressure block tests
    ''' only for nonzero while the surcharge branch tests for exactly 1 or -1.
    ''' </summary>
    Public Sub Landfaste(ByVal Sign As Integer)
        Dim snvalue As Integer
        Dim Pjordv, Pjordh, Qh As Single

        'Översätter inmatad data i "clsLasteffekt" till laster i "clsSnittkrafter"
        'Sign =  0: Nolltolerans
        '        1: Västsida ovanför grundplatta (Mkrd+ < Mkrd-)
        '       -1 Östsida ovanför grundplatta (Mkrd+ > Mkrd-)

        snvalue = cyraDex.Construction.Lasteffekt.Snittkrafter.Antal

        'Lasteffekt av egentyngd av platta och laster direkt på plattan behöver inte anges i ECX

        'Lasteffekt egentyngd av platta
        With Snittkrafter
            ' Current selects the record that the following setters fill; each block then
            ' increments snvalue so the next block writes a new record.
            .Current = snvalue
            .Last = clsLoadType.enumStandard.Egentyngd_d
            .PlusHojd = Snittkrafter.AktuellPlusHojd.num
            .Envelop = enumEnvelop.envelop_perm
            .Pz = BX.num * BY.num * Grundplatta.t_bpl.num * Grundplatta.gamma_btg.num
            ' Moment of the plate weight about xpc uses the lever BX/2 - xpc. With the default BX
            ' 4, xpc 2 gives zero, and xpc 1.5 gives -0.5 times Pz.
            .My_ = -.Pz * ((BX.num / 2) - xpc.num)
        End With
        snvalue = snvalue + 1

        'Lasteffekt egentyngd av murverk
        With Snittkrafter
            .Current = snvalue
            .Last = clsLoadType.enumStandard.Egentyngd_d
            .PlusHojd = Snittkrafter.AktuellPlusHojd.num
            .Envelop = enumEnvelop.envelop_perm
            ' The wall weight uses a fixed factor 5 together with wall width and thickness; this
            ' block sets no moment.
            .Pz = by_mur.num * t_mur.num * 5 * Grundplatta.gamma_btg.num
        End With
        snvalue = snvalue + 1

        'Lasteffekt av egentyngd av jord, västsida
        With Snittkrafter
            .Current = snvalue
            .Last = clsLoadType.enumStandard.Egentyngd_d
            .PlusHojd = Snittkrafter.AktuellPlusHojd.num
            .Envelop = enumEnvelop.envelop_perm
            ' The west soil strip runs from the plate edge to the wall face, with width xpc -
            ' t_mur/2. Its lever is half that width plus half the wall thickness: defaults xpc 2
            ' and t_mur 0.8 give width 1.6 and lever 0.8 + 0.4 = 1.2.
            .Pz = BY.num * (xpc.num - t_mur.num / 2) * Grundplatta.h_jord_left.num * Grundplatta.gamma_jord.num
            .My_ = .Pz * (((xpc.num - t_mur.num / 2) / 2) + t_mur.num / 2)
        End With
        snvalue = snvalue + 1

        'Lasteffekt av egentyngd av jord, östsida
        With Snittkrafter
            .Current = snvalue
            .Last = clsLoadType.enumStandard.Egentyngd_jord
            .PlusHojd = Snittkrafter.AktuellPlusHojd.num
            .Envelop = enumEnvelop.envelop_Alter
            ' The east strip spans from the wall's east face to BX and uses h_jord_right. It is
            ' stored as Egentyngd_jord with the alternating envelope; with the defaults its width
            ' is 4 - 2.4 = 1.6.
            .Pz = BY.num * (BX.num - (xpc.num + t_mur.num / 2)) * Grundplatta.h_jord_right.num * Grundplatta.gamma_jord.num
            .My_ = .Pz * (((BX.num - (xpc.num + t_mur.num / 2)) / 2) + t_mur.num / 2)
        End With
        snvalue = snvalue + 1

        'Lasteffekt av jordtryck
        If Sign Then
            'jordtryck från vänster del av grundplatta

            With Snittkrafter
                ' An Integer used in If is True for any nonzero value, so these two earth-pressure
                ' records are added for every Sign except 0.
                .Current = snvalue
                .Last = clsLoadType.enumStandard.Jordtryck_a
                .PlusHojd = Snittkrafter.AktuellPlusHojd.num + 1 / 3 * Grundplatta.h_jord_left.num
                .Envelop = enumEnvelop.envelop_perm
                ' Pjordh is the pressure at depth h_jord_left. The triangular resultant Pjordh * h
                ' / 2 per unit width acts a third of the soil height above PlusHojd, and Sign sets
                ' its direction.
                Pjordh = Grundplatta.h_jord_left.num * Grundplatta.gamma_jord.num * Grundplatta.k0.num
                .Px = Pjordh * BY.num * Grundplatta.h_jord_left.num / 2 * Sign
            End With
            snvalue = snvalue + 1
            'jordtryck från bottenplatta

            With Snittkrafter
                .Current = snvalue
                ' Pjordv is the pressure at the plate underside. The strip over t_bpl takes the
                ' mean of Pjordh and Pjordv, so this block needs Pjordh from the block above.
                Pjordv = (Grundplatta.h_jord_left.num + Grundplatta.t_bpl.num) * Grundplatta.gamma_jord.num * Grundplatta.k0.num
                .Last = clsLoadType.enumStandard.Jordtryck_a
                .PlusHojd = Snittkrafter.AktuellPlusHojd.num + Grundplatta.t_bpl.num / 2
                .Envelop = enumEnvelop.envelop_perm
                .Px = ((Pjordh + Pjordv) / 2) * (Grundplatta.t_bpl.num) * BY.num * Sign
            End With
            snvalue = snvalue + 1

        End If
        If Sign = 1 Then
            'lastpåfyllning på jord västerut

            With Snittkrafter
                .Current = snvalue
                .Last = clsLoadType.enumStandard.Lastpabank
                .PlusHojd = Snittkrafter.AktuellPlusHojd.num
                .Envelop = enumEnvelop.envelop_Alter
                ' The west surcharge uses the same width and lever as the west soil weight and
                ' gives a positive moment; the east branch mirrors it with a negative moment.
                Qh = (xpc.num - t_mur.num / 2)
                .Pz = BY.num * Qh * Grundplatta.qoverlast.num
                .My_ = .Pz * ((Qh / 2) + (t_mur.num / 2))
            End With
            snvalue = snvalue + 1

        ElseIf Sign = -1 Then
            'lastpåfyllning på jord österut

            With Snittkrafter
                .Current = snvalue
                .Last = clsLoadType.enumStandard.Lastpabank
                .PlusHojd = Snittkrafter.AktuellPlusHojd.num
                .Envelop = enumEnvelop.envelop_Alter
                Qh = (BX.num - (xpc.num + t_mur.num / 2))
                .Pz = BY.num * Qh * Grundplatta.qoverlast.num
                .My_ = -.Pz * ((Qh / 2) + (t_mur.num / 2))
            End With
            snvalue = snvalue + 1

        End If
        'Lastpåfyllning på bottenplatta
        With Snittkrafter
            .Current = snvalue
            .Last = clsLoadType.enumStandard.Lastpabank
            ' Surcharge pressure qoverlast * k0 acts evenly over soil height plus plate thickness,
            ' so its resultant sits at half that height. This record is added for every Sign, and
            ' Px is zero when Sign is 0.
            Qh = (Grundplatta.t_bpl.num + Grundplatta.h_jord_left.num)
            .PlusHojd = Snittkrafter.AktuellPlusHojd.num + Qh / 2
            .Envelop = enumEnvelop.envelop_Alter
            .Px = BY.num * Qh * Grundplatta.qoverlast.num * Grundplatta.k0.num * Sign
        End With
        snvalue = snvalue + 1
        Snittkrafter.Antal = snvalue

    End Sub


    ''' <summary>
    ''' Writes one row per record of cyraDex.Construction.Lasteffekt.Snittkrafter and leaves Current
    ''' on the last record; when Antal is 0, only the headings are written.
    ''' </summary>
    Public Sub RapportLasteffekter()
        cyraDex.Doc.BeginTable(5)

        cyraDex.Doc.AddText("Lasteffekter")
        cyraDex.Doc.AddRows(1)

        cyraDex.Doc.AddText("Last                 env    Plus       Px      Mx      Py      My      Pz      Mz")

        For i As Integer = 0 To cyraDex.Construction.Lasteffekt.Snittkrafter.Antal - 1
            cyraDex.Construction.Lasteffekt.Snittkrafter.Current = i

            With cyraDex.Construction.Lasteffekt.Snittkrafter
                ' Formats and values are passed as two parallel arrays, so adding a column means
                ' changing both and the header text above.
                cyraDex.Doc.AddWrite(
                         New String() {
                            "A", "T22",
                            "A", "T29",
                            "F5.2", "F8.2",
                            "F8.1", "F8.1",
                            "F8.1", "F8.1", "F8.1"},
                         New Object() {
                             .LastText, .EnvelopText,
                             .PlusHojd, .Px, .Mx,
                             .Py, .My_, .Pz, .Mz}
                                )
            End With
        Next i

        cyraDex.Doc.EndTable()
    End Sub

End Class
