''' <summary>
''' Base slab inputs with their allowed ranges and defaults.
''' </summary>
Public Class clsGrundplatta_bas


	Public t_bpl As New clsFlyttal
	Public qoverlast As New clsFlyttal

	Public k0 As New clsFlyttal		'   Jordtycke (koefficient)
    Public gamma_jord As New clsFlyttal
    Public gamma_btg As New clsFlyttal
    Public h_jord_left As New clsFlyttal
    Public h_jord_right As New clsFlyttal
    ''' <summary>
    ''' Gives each range-checked field its lower and upper limit, its display format and a starting
    ''' value; because New calls it, every instance starts with these defaults.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()

        With t_bpl
            .MinTal = 0.2
            .MaxTal = 9.9
            .FormatTal = "#0.00"
            .num = CSng(0.9)
        End With

        With gamma_btg
            .MinTal = 0.0#
            .MaxTal = 30.0#
            .FormatTal = "#0.0"
            .num = 25.0!
        End With

        With gamma_jord
            .MinTal = 0.0#
            .MaxTal = 30.0#
            .FormatTal = "#0.0"
            .num = 18.0!
        End With


        ' The surcharge shares the 0 to 30 range and one-decimal format of the two unit weights,
        ' with a default of 20.
        With qoverlast
            .MinTal = 0.0#
            .MaxTal = 30.0#
            .FormatTal = "#0.0"
            .num = 20.0!
        End With

        ' The earth-pressure coefficient is the only field capped at 1, and it shows two decimals.
        With k0
            .MinTal = 0.0#
            .MaxTal = 1.0#
            .FormatTal = "#0.00"
            .num = CSng(0.36)
        End With


        ' These run after the With blocks, so t_bpl starts at 1.0, not 0.9. The soil heights get
        ' no range or format here.
        Me.t_bpl.num = 1.0
        Me.h_jord_left.num = 1.0
        Me.h_jord_right.num = 1.0


    End Sub
    ''' <summary>
    ''' The defaults are set here, so fields read straight after construction already hold their
    ''' starting values.
    ''' </summary>
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' Writes each field's current value into cyraDex.InputParam under its own enumInPar id, using
    ''' the same ids and indices that GetIndataParam reads back, so storing and then reading returns
    ''' all seven values to the same fields.
    ''' </summary>
    Sub SetIndataParam()

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_tbpl, Me.t_bpl.num, 0, 0)

        ' Both soil heights share one parameter id: index 0 is left and 1 is right, matching
        ' GetIndataParam.
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zm, Me.h_jord_left.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zm, Me.h_jord_right.num, 1, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_Yf, Me.gamma_jord.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_yc, Me.gamma_btg.num, 0, 0)

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_overlast, Me.qoverlast.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_k0, Me.k0.num, 0, 0)

    End Sub

    ''' <summary>
    ''' Overwrites every field from the shared parameter store, so any edit not yet written with
    ''' SetIndataParam is lost.
    ''' </summary>
    Sub GetIndataParam()

        Me.t_bpl.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_tbpl, 0, 0)

        Me.h_jord_left.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zm, 0, 0)
        Me.h_jord_right.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zm, 1, 0)
        Me.gamma_jord.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_Yf, 0, 0)
        Me.gamma_btg.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_yc, 0, 0)

        Me.qoverlast.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_overlast, 0, 0)
        Me.k0.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_k0, 0, 0)


    End Sub

    ''' <summary>
    ''' Returns True when any of the seven fields, the same ones SetIndataParam stores, reports a
    ''' change, and False only when none of them does.
    ''' </summary>
    Function Modifierad() As Boolean

        ' Using Or rather than OrElse calls every field's Modifierad, even after one has returned
        ' True.
        Modifierad = Me.t_bpl.Modifierad() Or Me.h_jord_left.Modifierad() Or Me.h_jord_right.Modifierad() _
                Or Me.gamma_jord.Modifierad() Or Me.gamma_btg.Modifierad() _
                Or Me.qoverlast.Modifierad() _
                Or Me.k0.Modifierad()

    End Function

End Class
