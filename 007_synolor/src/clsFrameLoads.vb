''' <summary>
''' The roof and floor loads of a frame as line loads on its bars (kN/m along the roof slopes and
''' the floor), from the roof and floor input, before Truss puts them on the bars.
''' </summary>
Public Class clsFrameLoads
    Inherits clsFrameLoads_base

    ''' <summary>
    ''' Fills the loads of Truss from Roof and Floor: self-weights; snow on the slopes s = µ1·Ce·sk
    ''' per horizontal m (SS-EN 1991-1-3 5.3), the valley drift of a multi-span roof (figure 5.3)
    ''' and the local drift at an obstruction (6.2); wind across the slopes w = qp·cpe (SS-EN
    ''' 1991-1-4 7.2.5, zone H of table 7.4a); floor load and installations. Every load per m² is
    ''' taken over the frame spacing Delning. The design values (m-fields) use the factors given.
    ''' </summary>
    Public Sub Calc(ByVal Xi As Single, ByVal Gamma_G As Single, ByVal Gamma_Q1 As Single, ByVal Gammad As Single,
                    ByVal Roof As clsRoofLoad, ByVal Floor As clsFloorLoad)
        Dim s As Single = Roof.Delning.num

        InitVariables()
        AlphaLeft = AlphaRoof(enumStangTypLista.eTaksidaa)
        AlphaRight = AlphaRoof(enumStangTypLista.eTaksidab)

        fRoofEgentyngd = Roof.Egentyngd.num * s
        If Roof.AutoBeamweight.Value Then fRoofEgentyngd += Roof.Beamweight.num

        With Roof.Snow
            bSnowLoad = .Finns.Value
            qSnow = .Sk.num
            If bSnowLoad Then
                fSnowqLeft = SnowLoad(Roof, AlphaLeft) * s
                fSnowqRight = SnowLoad(Roof, AlphaRight) * s
                bSnowMultipeltak = .GenLastTakTyp.Value And Roof.Type.Multipeltak
                If bSnowMultipeltak Then
                    .Alpha.num = (AlphaLeft + AlphaRight) / 2
                    fSnow_Fig53 = .my3() * .Ce.num * .Sk.num * s
                    .Alpha.Modifierad()
                End If
                bSnowLocal = Roof.SnowLocal.Finns.Value
                If bSnowLocal Then
                    ' The drift falls from µ2 = γh/sk at the obstruction to the slope's µ1 at ls.
                    Dim h As Single = Roof.SnowLocal.Hojd.num
                    Dim my1 As Single = SnowLoad(Roof, AlphaLeft) / (.Ce.num * .Sk.num)
                    If h > 0 Then
                        fSnowLocalLeft = Math.Max(.my_h(h) - my1, 0) * .Ce.num * .Sk.num * s
                        fSnowLocalUtbr = .ls(h)
                    End If
                    fSnowLocalRight = 0
                    fSnowLocalStart = Roof.SnowLocal.Start.num
                    bSnowLocalMirror = Roof.SnowLocal.Mothall.Value
                    fSnowLocalUtbredd = Roof.SnowLocal.Utbredd.num * s
                End If
            End If
        End With

        If Roof.Wind.Finns.Value Then
            Dim qp As Single = Roof.Wind.qp()
            fWindqLeft = qp * CpeH(AlphaLeft, True) * s
            fWindqRight = qp * CpeH(AlphaRight, True) * s
            fWindLiftq = qp * CpeH((AlphaLeft + AlphaRight) / 2, False) * s
            mqWind = qp
        End If

        fFloorEgentyngd = Floor.Egentyngd.num * Floor.Delning.num
        fFloorq = Floor.Q.num * Floor.Delning.num
        fInstOram = Floor.Installation.num * s
        fInstPunktLast = Floor.InstPunktLast.num

        ' Design line loads, eq 6.10b: permanent Gamma_G·Xi, variable Gamma_Q1, both times Gammad.
        mqSnow = qSnow
        mQsnowEd = Gamma_Q1 * Gammad * Math.Max(fSnowqLeft, fSnowqRight)
        mQsnowLocalEd = Gamma_Q1 * Gammad * fSnowLocalLeft
        mqWindEd = Gamma_Q1 * Gammad * Math.Max(Math.Abs(fWindqLeft), Math.Abs(fWindqRight))
        mGEd = Gamma_G * Xi * Gammad * (fRoofEgentyngd + fFloorEgentyngd)
        mQEd = Gamma_Q1 * Gammad * fFloorq
    End Sub

    ''' <summary>Snow on a slope of angle alpha, kN/m² of plan: s = µ1(α)·Ce·sk.</summary>
    Private Shared Function SnowLoad(ByVal Roof As clsRoofLoad, ByVal alpha As Single) As Single
        Roof.Snow.Alpha.num = alpha
        SnowLoad = Roof.Snow.q()
        ' The angle comes from the bars, not from the input, so setting it is no change of input.
        Roof.Snow.Alpha.Modifierad()
    End Function

    ''' <summary>
    ''' cpe,10 of zone H of a duopitch roof, wind across the ridge (SS-EN 1991-1-4 table 7.4a), the
    ''' pressure (bTryck) or the suction value, linear between the pitches 5, 15, 30, 45, 60 and
    ''' 75 degrees and constant outside.
    ''' </summary>
    Private Shared Function CpeH(ByVal alpha As Single, ByVal bTryck As Boolean) As Single
        Dim a() As Single = {5, 15, 30, 45, 60, 75}
        Dim sug() As Single = {-0.6!, -0.3!, -0.2!, 0, 0.7!, 0.8!}
        Dim tryck() As Single = {0, 0.2!, 0.4!, 0.6!, 0.7!, 0.8!}
        Dim c() As Single = If(bTryck, tryck, sug)
        If alpha <= a(0) Then Return c(0)
        For i As Integer = 1 To a.Length - 1
            If alpha <= a(i) Then Return c(i - 1) + (c(i) - c(i - 1)) * (alpha - a(i - 1)) / (a(i) - a(i - 1))
        Next
        Return c(c.Length - 1)
    End Function
End Class
