''' <summary>
''' Holds the input values for one PelarTopp: a type letter, the dimensions that clsGraphics reads
''' (l, a, apr, a1, h1, d2), plus b, b1, the count MaxSt and the values VEd and HEd. New fills every
''' field with a default. GetIndataParam overwrites them all from cyraDex.InputParam, and
''' SetIndataParam writes the same fields back under the same keys, so the two methods must be
''' changed together when a field is added. aprim is derived from typ: for type O it is a itself,
''' and for every other type it is apr.
''' </summary>
Public Class clsPelarTopp
    ''' <summary>
    ''' typ accepts only the letters E, D, O and U, as set in Class_Initialize_Renamed; D is the
    ''' default.
    ''' </summary>
    Public typ As New clsAlternativ
    Public l As New clsFlyttal
    Public a As New clsFlyttal
    Public apr As New clsFlyttal
    Public b As New clsFlyttal
    Public a1 As New clsFlyttal
    Public b1 As New clsFlyttal
    Public h1 As New clsFlyttal
    Public d2 As New clsFlyttal

    ''' <summary>
    ''' Integer field with default 4 and limit 90, stored under the key eArmering_Jarn_Ok_Per_Lager.
    ''' </summary>
    Public MaxSt As New clsHelTal

    'Brottkrafter
    Public VEd As New clsFlyttal
    Public HEd As New clsFlyttal

    ''' <summary>
    ''' With the defaults (type D, apr = 0.1) this returns 0.1; switching typ to O makes it 0.15,
    ''' the value of a, which removes the step in the drawn outline.
    ''' </summary>
    Public ReadOnly Property aprim() As Single
        Get
            If typ.Value = "O" Then 'Vanligt H-Tvärsnitt
                aprim = a.num
            Else
                aprim = apr.num
            End If
        End Get
    End Property

    ''' <summary>
    ''' Sets each field's MaxTal, FormatTal and starting num. MaxTal is assigned twice per field,
    ''' and the later value is the one kept: 9.99 for the dimensions, 90 for MaxSt and 99999.9 for
    ''' VEd and HEd.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        typ.TillatnaTecken = "EDOU"
        typ.Value = "D"

        l.MaxTal = 0.0#
        l.MaxTal = 9.99
        l.FormatTal = "####"
        l.num = 0.3
        a.MaxTal = 0.0#
        a.MaxTal = 9.99
        a.FormatTal = "####"
        a.num = 0.15
        apr.MaxTal = 0.0#
        apr.MaxTal = 9.99
        apr.FormatTal = "####"
        apr.num = 0.1
        a1.MaxTal = 0.0#
        a1.MaxTal = 9.99
        a1.FormatTal = "####"
        a1.num = 0.1
        b.MaxTal = 0.0#
        b.MaxTal = 9.99
        b.FormatTal = "####"
        b.num = 0.28
        b1.MaxTal = 0.0#
        b1.MaxTal = 9.99
        b1.FormatTal = "####"
        b1.num = 0.2
        h1.MaxTal = 0.0#
        h1.MaxTal = 9.99
        h1.FormatTal = "####"
        h1.num = 0.02
        d2.MaxTal = 0.0#
        d2.MaxTal = 9.99
        d2.FormatTal = "####"
        d2.num = 0.13

        MaxSt.MaxTal = 0
        MaxSt.MaxTal = 90
        MaxSt.num = 4

        VEd.MaxTal = 0.0#
        VEd.MaxTal = 99999.9
        VEd.FormatTal = "######.0"
        VEd.num = 1000
        HEd.MaxTal = 0.0#
        HEd.MaxTal = 99999.9
        HEd.FormatTal = "######.0"
        HEd.num = 150
    End Sub
    Public Sub New()
        MyBase.New()
        ' Defaults are applied once at construction, before any GetIndataParam call can replace
        ' them.
        Class_Initialize_Renamed()
    End Sub

    Sub GetIndataParam()
        ' Every read uses indices 0, 0, and no field depends on another, so the order of the reads
        ' does not matter.
        typ.Value = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.ePelartopp_typ, 0, 0)
        l.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelartopp_l, 0, 0)
        a.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelartopp_a, 0, 0)
        apr.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelartopp_apr, 0, 0)
        b.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelartopp_b, 0, 0)
        a1.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelartopp_a1, 0, 0)
        b1.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelartopp_b1, 0, 0)
        h1.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelartopp_h1, 0, 0)
        ' d2 is read from eArmering_D_Ok rather than an ePelartopp_ key, and SetIndataParam writes
        ' it back to that same key.
        d2.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_D_Ok, 0, 0)
        MaxSt.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 0, 0)
        VEd.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Svd, 0, 0)
        HEd.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Shd, 0, 0)
    End Sub

    Sub SetIndataParam()
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.ePelartopp_typ, typ.Value, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelartopp_l, l.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelartopp_a, a.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelartopp_apr, apr.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelartopp_b, b.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelartopp_a1, a1.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelartopp_b1, b1.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelartopp_h1, h1.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_D_Ok, d2.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, MaxSt.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Svd, VEd.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Shd, HEd.num, 0, 0)
    End Sub

    Public Function Modifierad() As Boolean
        ' Returns False as written, so callers see no pending change.
        Modifierad = False
    End Function

    ''' <summary>
    ''' Writes the fields back to InputParam only when Modifierad reports a change, and returns that
    ''' same flag.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then
            SetIndataParam()
        End If
    End Function
End Class
