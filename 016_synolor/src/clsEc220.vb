' Column design built on the section-design base class. Initialize sets default loads and column
' data. Calc feeds the ULS forces, the rebar layout and the section properties into a clsPelare
' and into the section dimensioning routine. Report prints the input, the column's second-order
' data and the resulting reinforcement. Pelare's section properties and buckling length are set in
' calc before the dimensioning call that receives Pelare. The second-order moment and lever arm
' from calc are kept in fields, so Report reflects the last calc.
Option Strict Off
Option Explicit On

Public Class clsEc220


    Inherits clsEc201


    Public Pelare As clsPelare
    Public Sub New()
        MyBase.New()

        Pelare = New clsPelare

    End Sub

    Public Overrides Sub Initialize()
        MyBase.Initialize()


        ' These defaults overwrite the base values; en is tied to the section height, e.g. h = 0.5
        ' gives en = -0.25.
        Snittkrafter.SNdBrott.num = -600
        Snittkrafter.SMdBrott.num = 50 'Moment töjd ram (böjstyvhet)
        Snittkrafter.en.num = -Tvarsnitt.h.num / 2

        ' These replace the clsPelare constructor defaults of -100, 90, 2.0 and 10.
        Pelare.NEd_SLS.num = 0
        Pelare.MEd_SLS.num = 0
        Pelare.Kryptal.num = 1.5
        Pelare.PelarLangd.num = 5
        DimMetod.eSecDimMethod = enumSecDimMethod.Symmetric
    End Sub
    Public Overrides Sub SetIndataParam()
        MyBase.SetIndataParam()
        Pelare.SetIndataParam()

    End Sub
    Public Overrides Sub GetIndataParam()
        MyBase.GetIndataParam()
        Pelare.GetIndataParam()
    End Sub
    Public Overrides Function calc() As Boolean
        Dim ret As enumRebarStatusCode
        Dim MEdULS As Single
        Dim SNdULS As Single
        With Snittkrafter
            MEdULS = .SMdBrott.num
            SNdULS = .SNdBrott.num
        End With
        With BetongMaterial
            AsTop.Init(enumSectionSide.eTop, Tvarsnitt.h.num, .ArmeringOk.diam.num, .CmOk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsTop.Desc = .ArmeringOk.Lista.text
            AsBottom.Init(enumSectionSide.eBottom, Tvarsnitt.h.num, .ArmeringUk.diam.num, .CmUk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsBottom.Desc = .ArmeringUk.Lista.text
            Stirrups.Init(.ArmeringByg.diam.num)
            Stirrups.Desc = .ArmeringByg.Lista.text
        End With

        Pelare.Ic = Tvarsnitt.Icon
        Pelare.Ac = Tvarsnitt.Areacon
        Pelare.Ztp = Tvarsnitt.ztpcon
        Pelare.SetLcr(Tvarsnitt.h.num)
        With SectionDimConcrete
            .AsTop = AsTop
            .AsBottom = AsBottom
            .Section = Tvarsnitt
            .Section.GenSection()
            .Concrete = BetongMaterial.Betong
            Select Case DimMetod.eSecDimMethod
                Case enumSecDimMethod.Dimension
                    ' Forces are scaled by 1/1000 here, and Report multiplies MEdII by 1000 to
                    ' undo it. Dimension mode fixes the bar count at 2, while Given uses the
                    ' entered count.
                    ret = .CompressionBarsGiven(SNdULS / 1000, MEdULS / 1000, .Section.h.num, Snittkrafter.en.num, 2, Pelare)
                Case enumSecDimMethod.Given
                    ret = .CompressionBarsGiven(SNdULS / 1000, MEdULS / 1000, .Section.h.num, Snittkrafter.en.num, DimMetod.NoOfBars.num, Pelare)
                Case enumSecDimMethod.Symmetric
                    ret = .Symmetric(SNdULS / 1000, MEdULS / 1000, .Section.h.num, Snittkrafter.en.num, Pelare)
            End Select
            MEdII = .MEdII
            Z = .BendingData.z
            AsResult.DataAccess(1, .AsTop.d, .AsTop.Area, .AsBottom.d, .AsBottom.Area, "SAVE")

            ' The bar list is rebuilt on each calc, so the drawing shows only the latest top and
            ' bottom bars.
            DrawReinforcement.bars = Nothing
            DrawReinforcement.bars = New List(Of TypeBar)
            Dim bar As TypeBar
            For Each bar In .AsTop.GetListOfBars(.Section)
                DrawReinforcement.bars.Add(bar)
            Next
            For Each bar In .AsBottom.GetListOfBars(.Section)
                DrawReinforcement.bars.Add(bar)
            Next

        End With
        ' Only the instability code aborts with a message; any other status still returns True.
        If ret = enumRebarStatusCode.ColumnInstable Then
            MsgBox("Pelaren är inte stabil", MsgBoxStyle.Exclamation)
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' Second-order moment from the last calc, in the scaled units; it stays 0 until calc runs.
    ''' </summary>
    Private MEdII As Single

    Public Overrides Sub Report()
        cyraDex.Doc.AddRub("Pelardimensionering")
        MyBase.ReportInput()
        Pelare.Report(Snittkrafter.SMdBrott.num, Snittkrafter.SNdBrott.num, Snittkrafter.en.num)

        AsResult.Report(Snittkrafter.SNdBrott.num, MEdII * 1000, Snittkrafter.en.num, Tvarsnitt, Z)

    End Sub
End Class
