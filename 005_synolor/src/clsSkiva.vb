' Holds the input for one slab strip with a left and a right end. This covers boundary condition,
' plate type, reinforcement flag, Smd and Svd, the main span with its two extensions, height,
' thicknesses and the load list. New sets ranges, formats and defaults and seeds one load.
' GetIndataParam reads every field, then CheckIndata zeroes free-end values and writes everything
' back. CheckModifierad writes only when some field or the load list reports a change.
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Input model of one slab strip. Each field tracks its own modified state. Values move to and from
''' cyraDex.InputParam in fixed slots, as set out in SetIndataParam.
''' </summary>
Public Class clsSkiva
    ''' <summary>
    ''' Item order fixes the index: 0 Balk, 1 Konsol, 2 Fri ände. RandvillkorVanster and
    ''' RandvillkorHoger map these to eKontinuerlig, eKonsol and eFriAnde, and CheckIndata treats
    ''' index 2 as a free end.
    ''' </summary>
    Public RandVillkorV As New clsAlternativLista
    Public RandvillkorH As New clsAlternativLista
    ''' <summary>
    ''' Accepts only the characters D, E and S, and starts at D.
    ''' </summary>
    Public PlattaTypUkV As New clsAlternativ
    Public PlattaTypUkH As New clsAlternativ
    Public ArmTypV As New clsCheckJN
    Public ArmTypH As New clsCheckJN
    ''' <summary>
    ''' Smd and Svd for each end range over ±99999.9 with one decimal and default to 20. CheckIndata
    ''' sets a free end's pair to 0.
    ''' </summary>
    Public SmdV As New clsFlyttal
    Public SmdH As New clsFlyttal
    Public SvdV As New clsFlyttal
    Public SvdH As New clsFlyttal

    ''' <summary>
    ''' lengd is the middle span, and LengdV and LengdH are the parts to its left and right. The
    ''' drawing lays them side by side and scales to their sum. Defaults are 8, 5 and 6.
    ''' </summary>
    Public lengd As New clsFlyttal
    Public LengdV As New clsFlyttal
    Public LengdH As New clsFlyttal


    Public hskiva As New clsFlyttal
    Public tskiva As New clsFlyttal
    Public tplatta As New clsFlyttal

    Public ForceFile As New clsForceFile

    ''' <summary>
    ''' Runs once from New. The shared clsForce_bas.BalkLengd is set from the default span before
    ''' the seed load is configured, and CheckIndata refreshes it whenever input is read.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        PlattaTypUkV.TillatnaTecken = "DES"
        PlattaTypUkV.Value = "D"

        PlattaTypUkH.TillatnaTecken = "DES"
        PlattaTypUkH.Value = "D"

        RandVillkorV.MaxAntal = 3
        RandVillkorV.AddItem = "Balk"
        RandVillkorV.AddItem = "Konsol"
        RandVillkorV.AddItem = "Fri ände"

        RandvillkorH.MaxAntal = 3
        RandvillkorH.AddItem = "Balk"
        RandvillkorH.AddItem = "Konsol"
        RandvillkorH.AddItem = "Fri ände"

        ArmTypV.Value = False
        ArmTypH.Value = False


        SmdV.MinTal = -99999.9
        SmdV.MaxTal = 99999.9
        SmdV.FormatTal = "######0.0"
        SmdV.num = 20

        SmdH.MinTal = -99999.9
        SmdH.MaxTal = 99999.9
        SmdH.FormatTal = "######0.0"
        SmdH.num = 20

        SvdV.MinTal = -99999.9
        SvdV.MaxTal = 99999.9
        SvdV.FormatTal = "######0.0"
        SvdV.num = 20

        SvdH.MinTal = -99999.9
        SvdH.MaxTal = 99999.9
        SvdH.FormatTal = "######0.0"
        SvdH.num = 20

        lengd.MinTal = 0.0#
        lengd.MaxTal = 999.99
        lengd.FormatTal = "##0.00"
        lengd.num = 8

        LengdV.MinTal = 0.0#
        LengdV.MaxTal = 999.99
        LengdV.FormatTal = "##0.00"
        LengdV.num = 5

        LengdH.MinTal = 0.0#
        LengdH.MaxTal = 999.99
        LengdH.FormatTal = "##0.00"
        LengdH.num = 6

        hskiva.MinTal = 0.0#
        hskiva.MaxTal = 999.99
        hskiva.FormatTal = "##0.00"
        hskiva.num = 4

        tskiva.MinTal = 0.0#
        tskiva.MaxTal = 999.99
        tskiva.FormatTal = "####0"
        tskiva.num = 0.25

        tplatta.MinTal = 0.0#
        tplatta.MaxTal = 999.99
        tplatta.FormatTal = "####0"
        tplatta.num = 0.25


        ' After ForceFile.Init, one uniform floor load with Vanster = 10 is added.
        ForceFile.Init()

        Dim Force As New clsForce

        clsForce_bas.BalkLengd = lengd.num

        Force.Typ = clsForce_bas.enumForceType.Jamtutbredd
        Force.LoadType.Typ = clsLoadType.enumStandard.eFloorLoad
        Force.Vanster.num = 10

        ForceFile.add(Force)

    End Sub

    Sub New()
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' Returns the first character of the selected item, e.g. "B" for Balk or "F" for Fri ände.
    ''' </summary>
    Public Function GetRandvillkorV() As String
        Return VB.Left(RandVillkorV.text, 1)
    End Function
    Public Function GetRandvillkorH() As String
        Return VB.Left(RandvillkorH.text, 1)
    End Function
    ''' <summary>
    ''' An index outside 0–2 matches no Case, so the function returns the enum's default value.
    ''' </summary>
    Public Function RandvillkorVanster() As enumSkivaRandVillkor
        Select Case RandVillkorV.Index

            Case 0
                Return enumSkivaRandVillkor.eKontinuerlig
            Case 1
                Return enumSkivaRandVillkor.eKonsol
            Case 2
                Return enumSkivaRandVillkor.eFriAnde
        End Select
    End Function
    Public Function RandvillkorHoger() As enumSkivaRandVillkor
        Select Case RandvillkorH.Index

            Case 0
                Return enumSkivaRandVillkor.eKontinuerlig
            Case 1
                Return enumSkivaRandVillkor.eKonsol
            Case 2
                Return enumSkivaRandVillkor.eFriAnde
        End Select

    End Function
    ''' <summary>
    ''' True when any single field or the load list reports a change.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Modifierad = _
            RandVillkorV.Modifierad Or _
            RandvillkorH.Modifierad Or _
            PlattaTypUkV.Modifierad Or _
            PlattaTypUkH.Modifierad Or _
            ArmTypV.Modifierad Or _
            ArmTypH.Modifierad Or _
            SmdV.Modifierad Or _
            SmdH.Modifierad Or _
            SvdV.Modifierad Or _
            SvdH.Modifierad Or _
            lengd.Modifierad Or _
            LengdV.Modifierad Or _
            LengdH.Modifierad Or _
            hskiva.Modifierad Or _
            tskiva.Modifierad Or _
            tplatta.Modifierad Or _
            ForceFile.Modifierad
    End Function
    ''' <summary>
    ''' For paired fields, row 0 is the left end and row 1 the right. The three lengths use rows 0,
    ''' 1 and 2 for lengd, LengdV and LengdH. GetIndataParam reads the same slots, so the two must
    ''' change together.
    ''' </summary>
    Public Sub SetIndataParam()

        cyraDex.InputParam.SetIndataParamText(enumInPar.eSkiva_Randvillkor, RandVillkorV.text, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSkiva_Randvillkor, RandvillkorH.text, 1, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSkiva_PlattaTypUk, PlattaTypUkV.Value, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSkiva_PlattaTypUk, PlattaTypUkH.Value, 1, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSkiva_ArmTyp, ArmTypV.ValueJN, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSkiva_ArmTyp, ArmTypH.ValueJN, 1, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sMd, SmdV.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sMd, SmdH.num, 1, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Svd, SvdV.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Svd, SvdH.num, 1, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lengd, lengd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lengd, LengdV.num, 1, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lengd, LengdH.num, 2, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, hskiva.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bw, tskiva.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfuk, tplatta.num, 0, 0)

        ForceFile.SetIndataParam()

    End Sub
    ''' <summary>
    ''' After reading, CheckIndata zeroes free-end values, refreshes BalkLengd and writes everything
    ''' back through SetIndataParam.
    ''' </summary>
    Public Sub GetIndataParam()

        RandVillkorV.text = cyraDex.InputParam.GetIndataParamText(enumInPar.eSkiva_Randvillkor, 0, 0)
        RandvillkorH.text = cyraDex.InputParam.GetIndataParamText(enumInPar.eSkiva_Randvillkor, 1, 0)

        PlattaTypUkV.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.eSkiva_PlattaTypUk, 0, 0)
        PlattaTypUkH.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.eSkiva_PlattaTypUk, 1, 0)

        ArmTypV.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eSkiva_ArmTyp, 0, 0)
        ArmTypH.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eSkiva_ArmTyp, 1, 0)

        SmdV.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sMd, 0, 0)
        SmdH.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sMd, 1, 0)

        SvdV.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Svd, 0, 0)
        SvdH.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Svd, 1, 0)

        lengd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lengd, 0, 0)
        LengdV.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lengd, 1, 0)
        LengdH.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lengd, 2, 0)

        hskiva.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, 0, 0)
        tskiva.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bw, 0, 0)
        tplatta.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfuk, 0, 0)

        ForceFile.GetIndataParam()

        CheckIndata()

        Modifierad()

    End Sub

    Public Function CheckModifierad() As Boolean
        CheckModifierad = Modifierad_SetIndataParam()
    End Function

    ''' <summary>
    ''' Writes to InputParam only when something changed and returns that flag. Modifierad() already
    ''' includes ForceFile.Modifierad, so the result equals Modifierad().
    ''' </summary>
    Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = ForceFile.Modifierad Or Modifierad()
        If Modifierad_SetIndataParam Then
            SetIndataParam()
        End If
        Return Modifierad_SetIndataParam
    End Function
    ''' <summary>
    ''' Index 2 (Fri ände) on a side zeroes that side's extension length, Smd and Svd. For example,
    ''' a left Fri ände with LengdV 5 becomes 0, so the drawn outline shrinks to lengd + LengdH and
    ''' the left dimension line is skipped. BalkLengd is then updated from lengd, and everything is
    ''' written back.
    ''' </summary>
    Public Sub CheckIndata()
        If RandVillkorV.Index = 2 Then
            LengdV.num = 0
            SmdV.num = 0
            SvdV.num = 0
        End If
        If RandvillkorH.Index = 2 Then
            LengdH.num = 0
            SmdH.num = 0
            SvdH.num = 0
        End If
        clsForce_bas.BalkLengd = lengd.num
        SetIndataParam()


    End Sub
End Class
