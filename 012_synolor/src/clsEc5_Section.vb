''' <summary>
''' Checks a timber section against each stored set of section forces and passes the results to the
''' log, the statics data and the report. Calc reads height, width and the grade's properties from
''' TraDataLista into fields and gets kmod from KmodTabell. It then runs Ec5_Analys and the logging
''' calls once per force set. report passes those same fields on to UtResEc5, so Calc has to run
''' before it. Data2For reads the grade again by itself to store section 1 in clsMaterial.
''' </summary>
Public Class clsEc5_Section
    Inherits clsEc5

    Private szTraKval As String
    Private eTvarsnitt As Integer
    Private h As Single
    Private b As Single
    Private kmod As Single
    Private fc0k As Single
    Private fmk As Single
    Private fvk As Single
    Private kh As Single
    Private kcr As Single
    Private E005 As Single
    Private E0mean As Single

    Public Sub New()
        MyBase.New()

        ' Calc passes Lky and Lkz unchanged to Ec5_Analys and Log, and Lkz also becomes i2 when
        ' StagadVeka is not set.
        Lky.num = 3
        Lkz.num = 0.6

    End Sub

    Public Sub Calc()
        Dim i2 As Single
        Dim cG As Single
        Dim ftok As Single
        Dim fc90k As Single
        Dim lSvgF As String
        Dim Mly As Single, Mlz As Single
        Dim Nl As Single, MLSd As Single
        Dim VSDj As Single
        Dim Rv As Single
        Dim KVKR As Single

        Dim forsnr As Integer = 1

        h = Me.Height.num
        b = Me.Bredd.num
        szTraKval = TraDataLista.Item(Me.Material.Index).Kvalite
        eTvarsnitt = TraDataLista.Item(Me.Material.Index).eTvarsnitt
        ' Table values are scaled before use: strengths by 1000 and moduli by 10^6, so a table fmk
        ' of 24 becomes 24000.
        fmk = TraDataLista.Item(Me.Material.Index).fmk * 1000
        ftok = TraDataLista.Item(Me.Material.Index).ft0k * 1000
        fc0k = TraDataLista.Item(Me.Material.Index).fc0k * 1000
        fc90k = TraDataLista.Item(Me.Material.Index).fc90k * 1000
        fvk = TraDataLista.Item(Me.Material.Index).fvk * 1000
        E005 = TraDataLista.Item(Me.Material.Index).E005 * 10 ^ 6
        cG = TraDataLista.Item(Me.Material.Index).G005 * 10 ^ 6
        E0mean = TraDataLista.Item(Me.Material.Index).E0mean * 10 ^ 6

        ' kmod depends on the grade's cross-section type, the load combination and the service
        ' class, so one value serves every force set below.
        kmod = KmodTabell(TraDataLista(Me.Material.Index).eTvarsnitt, eFloorLoadAndSnowLoad, ServiceClass)

        ' Log is initialised once before the loop, not once per force set.
        Log.Init()

        For Each sftKr As clsSectionForce In basCyraDex.cyraDex.Construction.SectionForce.items

            ' With StagadVeka set, the sign of MyEd picks the length: a positive moment uses Lvok,
            ' while a zero or negative moment uses Lvuk.
            If StagadVeka.Value = True Then
                If sftKr.MyEd.num > 0 Then
                    i2 = Lvok.num
                Else
                    i2 = Lvuk.num
                End If
            Else
                i2 = Lkz.num
            End If

            Ec5_Log_M(0, 0, 0, 0, 0, 0, lSvgF, "INIT")
            Ec5_Log_V(0, 0, lSvgF, "INIT")


            Ec5_Analys(eTvarsnitt,
                        h, b, Me.Exponerad.Value, kmod, fmk, ftok, fc0k, fc90k, fvk, E005, cG,
                        sftKr.NEd.num, sftKr.VEd.num, sftKr.MyEd.num, sftKr.MzEd.num, Lky.num, Lkz.num, i2, 0.1,
                        kh, kcr)

            Ec5_Log_M(Mly, Mlz, Nl, MLSd, Rv, KVKR, lSvgF, "LOAD")

            Log.Ec_Log_M(forsnr, sftKr.NEd.num, Mly, Mlz, sftKr.MyEd.num, Nl, MLSd, sftKr.MzEd.num, Rv, KVKR, lSvgF, "SMAX")

            Log.Ec_Log_Lcr(forsnr, Lky.num, Lkz.num, "SAVE")

            Ec5_Log_V(VSDj, KVKR, lSvgF, "LOAD")

            'Denna anropas med hela sektionskrafter
            Log.Ec_Log_V(forsnr, sftKr.VEd.num, VSDj, KVKR, lSvgF, "SMAX")

            ' forsnr starts at 1, so the third force set is logged as number 3.
            forsnr += 1
        Next sftKr
    End Sub

    ''' <summary>
    ''' The section to clsMaterial as section 1: grade, E0,mean and Gmean (kN/m²), height and width
    ''' (m) for the statics and the report.
    ''' </summary>
    Public Sub Data2For()
        ' The array has indices 0 to 8, but only 1 and 2 are filled; the rest stay 0.
        Dim tvrMatt(8) As Single
        tvrMatt(1) = Height.num
        tvrMatt(2) = Bredd.num
        clsMaterial.DataAccess(1, Material.text, enumMaterialType.eTraProfil, TraDataLista.Item(Material.Index).E0mean * 10 ^ 6, TraDataLista.Item(Material.Index).Gmean * 10 ^ 6, tvrMatt, "SAVE")
    End Sub
    ''' <summary>
    ''' Uses the fields set by Calc; before any Calc they still hold their defaults.
    ''' </summary>
    Public Sub report()

        UtResEc5(basCyraDex.cyraDex.Construction.AntalSnitt,
                 Me.StagadVeka, Me.Lvok.num, Me.Lvuk.num, szTraKval, eTvarsnitt, h, b, ServiceClass, kmod, kh, kcr, fc0k, fmk, fvk, E005, E0mean)
    End Sub
End Class
