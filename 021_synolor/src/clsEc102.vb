' Runs the load-combination calculation and exports its results. Modifierad checks for changed
' input, then recalculates LastKomb with Calc and LastKombSLS with CalcSLS, and finally writes the
' input parameters back. Both passes share Lasteffekt.Snittkrafter: each pass resets and
' overwrites its height and friction state, so the order Calc then CalcSLS decides what
' Snittkrafter holds afterwards. The other methods either delegate reporting and input exchange to
' the member objects or put combination results on the Windows clipboard as tab-separated text.
Imports System.Windows.Forms

Public Class clsEc102

    Public Lasteffekt As New clsLasteffekt
    ' Its constructor fills the shared list of load types (clsLoadType_Base.Lista).
    Public LoadType As New clsLoadType

    Public Rapport As New clsRapport
    Public Graphics As New clsGraphics

    ''' <summary>
    ''' Runs before any calculation, so the first Calc and CalcSLS start from default combination
    ''' input.
    ''' </summary>
    Sub New()

        Lasteffekt.LastKomb.Comb.DefaultInput()
        ' The SLS pass (CalcSLS) combines with its own factors, which otherwise stay 0.
        Lasteffekt.LastKombSLS.Comb.DefaultInput()

    End Sub

    ''' <summary>
    ''' Returns whether any load-effect input changed. On True it recalculates both combiners before
    ''' storing the inputs, so the stored parameters and the results always match.
    ''' </summary>
    Function Modifierad() As Boolean

        Modifierad = Lasteffekt.Modifierad()

        If Modifierad Then
            Calc()
            CalcSLS()
            SetIndataParam()
        End If

    End Function

    Sub SetIndataParam()
        Lasteffekt.SetIndataParam()
    End Sub

    Sub GetIndataParam()
        Lasteffekt.GetIndataParam()
    End Sub

    Sub Report()
        Rapport.Report()
    End Sub
    Property ReportType As enumReportType
        Get
            Return Rapport.Typ
        End Get
        Set(ByVal value As enumReportType)
            Rapport.Typ = value
        End Set
    End Property

    ''' <summary>
    ''' Two-pass combination for LastKomb. The first pass uses a height 0.02 below the bearing's
    ''' PlusHojd (the default 17.2 gives 17.18) and initial friction, collects entry 4 of each
    ''' result type and feeds those values to CalcLagerFriktion. It then recombines with
    ''' AktuellPlusHojd, so the final results include the computed friction.
    ''' </summary>
    Sub Calc()


        ' Indexed directly by enumSnittkraftTyp values, so every value from Max_Px to Min_M_k4
        ' must lie in 0..13.
        Dim SkevMy0(13) As Single
        Dim e As enumSnittkraftTyp
        ' GetResult fills entries 0..5; only entry 4 is used here.
        Dim MaxV(5) As Single


        ' Ant@ga PlusHojdLager
        Lasteffekt.Snittkrafter.PlusHojdCalc = CSng(Lasteffekt.Snittkrafter.Lager.PlusHojd.num - 0.02)
        Lasteffekt.Snittkrafter.InitLagerFriktion()
        Lasteffekt.LastKomb.Kombinera(Lasteffekt.Snittkrafter)
        For e = enumSnittkraftTyp.eSnittKraftTyp_Max_Px To enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4
            Lasteffekt.LastKomb.GetResult(e, MaxV)
            SkevMy0(e) = MaxV(4)
        Next

        Lasteffekt.Snittkrafter.CalcLagerFriktion(SkevMy0)

        ' This must follow CalcLagerFriktion; combining again replaces the first-pass results held
        ' in LastKomb.
        Lasteffekt.Snittkrafter.PlusHojdCalc = Lasteffekt.Snittkrafter.AktuellPlusHojd.num
        Lasteffekt.LastKomb.Kombinera(Lasteffekt.Snittkrafter)


    End Sub

    ''' <summary>
    ''' Same two-pass scheme as Calc, but on LastKombSLS. Its list is forced to SLS_QP on every
    ''' call, before any combining.
    ''' </summary>
    Sub CalcSLS()

        Dim SkevMy0(13) As Single
        Dim e As enumSnittkraftTyp
        Dim MaxV(5) As Single


        Lasteffekt.LastKombSLS.Comb.SetLista = clsLoadCombBridge.enumLastKombLista.eLastKombLista_SLS_QP

        ' Ant@ga PlusHojdLager
        Lasteffekt.Snittkrafter.PlusHojdCalc = CSng(Lasteffekt.Snittkrafter.Lager.PlusHojd.num - 0.02)
        Lasteffekt.Snittkrafter.InitLagerFriktion()
        Lasteffekt.LastKombSLS.Kombinera(Lasteffekt.Snittkrafter)
        For e = enumSnittkraftTyp.eSnittKraftTyp_Max_Px To enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4
            Lasteffekt.LastKombSLS.GetResult(e, MaxV)
            SkevMy0(e) = MaxV(4)
        Next

        ' CalcSLS runs last in Modifierad, so the friction left in Snittkrafter afterwards comes
        ' from these SLS values.
        Lasteffekt.Snittkrafter.CalcLagerFriktion(SkevMy0)

        Lasteffekt.Snittkrafter.PlusHojdCalc = Lasteffekt.Snittkrafter.AktuellPlusHojd.num
        Lasteffekt.LastKombSLS.Kombinera(Lasteffekt.Snittkrafter)


    End Sub

    Sub CopyLog2ClipBoard()

        Clipboard.Clear()
        Clipboard.SetText(Lasteffekt.LastKomb.LogFileskv.text)
    End Sub

    Sub Snittkrafter2Cd()
        Lasteffekt.Grundplatta.Snittkrafter2Cd()
    End Sub


    ''' <summary>
    ''' Builds one tab-separated line per result type from both combiners: negated entry 4, entry 3
    ''' (with deltaMy_e0 applied for LastKomb) and entry 1. The final SetText replaces the log text
    ''' copied first.
    ''' </summary>
    Sub Skevbojning2ec225()


        Clipboard.Clear()
        Clipboard.SetText(Lasteffekt.LastKomb.LogFileskv.text)

        Dim EdULS(5) As Single
        Dim EdSLS(5) As Single

        Dim Text As String = ""
        Dim MyCc As Single
        Dim My As Single
        Dim e As enumSnittkraftTyp
        For e = enumSnittkraftTyp.eSnittKraftTyp_Max_Px To enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4

            Lasteffekt.LastKomb.GetResult(e, EdULS)
            Lasteffekt.LastKombSLS.GetResult(e, EdSLS)
            ' deltaMy_e0 is added when entry 3 is positive and subtracted otherwise, including
            ' zero. For example, entry 3 = 50 with a delta of 2 gives 52, and entry 3 = -50 gives
            ' -52.
            If EdULS(3) > 0.0# Then
                MyCc = EdULS(3) + Lasteffekt.Snittkrafter.deltaMy_e0(EdULS(4))
                My = EdSLS(3)
            Else
                MyCc = EdULS(3) - Lasteffekt.Snittkrafter.deltaMy_e0(EdULS(4))
                My = EdSLS(3)
            End If
            Text = Text & (-EdULS(4)).ToString & vbTab & MyCc.ToString & vbTab & EdULS(1).ToString & vbTab &
                    (-EdSLS(4)).ToString & vbTab & My.ToString & vbTab & EdSLS(1).ToString & vbCrLf
        Next

        Clipboard.Clear()
        Clipboard.SetText(Text)
    End Sub

    ''' <summary>
    ''' Writes one line per result with entries 0, 2, 4 and then 1, 3, 5. The "#.0" format drops a
    ''' leading zero, so 0.5 prints as .5 and 0 prints as .0.
    ''' </summary>
    Sub LastEffekt2ec701()

        Dim MaxV(5) As Single


        Dim Text As String = ""
        Dim e As enumSnittkraft
        For e = enumSnittkraft.eSnittKraft_Px To enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4

            Lasteffekt.LastKomb.GetResult(e, MaxV)

            Text = Text & MaxV(0).ToString("#.0") & vbTab & MaxV(2).ToString("#.0") & vbTab & MaxV(4).ToString("#.0") & vbTab &
                                MaxV(1).ToString("#.0") & vbTab & MaxV(3).ToString("#.0") & vbTab & MaxV(5).ToString("#.0") & vbCrLf
        Next

        Clipboard.Clear()
        Clipboard.SetText(Text)
    End Sub


    Sub LastEffekt2ec712()

        Dim MaxV(5) As Single


        Dim Text As String = ""
        Dim e As enumSnittkraftTyp
        Dim Grans As String = Nothing

        ' Labels every line by the current LastKomb list. An index not listed leaves Grans as
        ' Nothing, which concatenates as an empty label.
        Select Case Lasteffekt.LastKomb.Comb.Lista.Index
            Case clsLoadCombBridge.enumLastKombLista.eLastKombLista_EQU,
                    clsLoadCombBridge.enumLastKombLista.eLastKombLista_ULS_Ba,
                    clsLoadCombBridge.enumLastKombLista.eLastKombLista_ULS_Bb_da2,
                    clsLoadCombBridge.enumLastKombLista.eLastKombLista_ULS_Bb_da3

                Grans = "Brottstadie"
            Case clsLoadCombBridge.enumLastKombLista.eLastKombLista_SLS_K,
                        clsLoadCombBridge.enumLastKombLista.eLastKombLista_SLS_F,
                        clsLoadCombBridge.enumLastKombLista.eLastKombLista_SLS_QP
                Grans = "Bruksgräns"
            Case clsLoadCombBridge.enumLastKombLista.eLastKombLista_Olycks
                Grans = "Brottstadie"

        End Select

        For e = enumSnittkraftTyp.eSnittKraftTyp_Max_Px To enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4

            ' Same column order as LastEffekt2ec701, without entry 5.
            Lasteffekt.LastKomb.GetResult(e, MaxV)

            Text = Text & Grans & vbTab &
                        MaxV(0).ToString("#.0") & vbTab & MaxV(2).ToString("#.0") & vbTab & MaxV(4).ToString("#.0") & vbTab &
                        MaxV(1).ToString("#.0") & vbTab & MaxV(3).ToString("#.0") & vbCrLf
        Next

        Clipboard.Clear()
        Clipboard.SetText(Text)
    End Sub

End Class
