' Holds one reinforcement designation (Lista.text) and one diameter (diam.num) for the position
' chosen by lage, and copies them to or from basCyraDex.cyraDex.InputParam. lage must be set
' first, because m_kant selects which parameter pair and which first index SetIndataParam writes
' and GetIndataParam reads. For the two second-layer positions only the diameter moves, at first
' index 1 of the top or bottom diameter parameter. Modifierad combines the change flags of the
' list and the diameter.
Imports VB = Microsoft.VisualBasic

Public Class clsArmering
    Public Lista As New clsAlternativLista(clsRebar_bas.RebarList, 3)
    Public diam As New clsFlyttal(0.001, 0.099, "###.0", 0.016)
    ''' <summary>
    ''' Until lage is set this holds the enum's default (zero) value, which decides which branch the
    ''' transfer methods take.
    ''' </summary>
    Private m_kant As enumKant

    Public Sub New()
        Call Modifierad()
    End Sub

    Public WriteOnly Property lage() As enumKant
        Set(ByVal value As enumKant)
            m_kant = value
        End Set
    End Property

    ''' <summary>
    ''' Any m_kant value not listed falls to Case Else and writes nothing.
    ''' </summary>
    Public Sub SetIndataParam()
        Select Case m_kant
            Case enumKant.eok
                Call basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Ok, Lista.text, 0, 0)
                Call basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Ok, diam.num, 0, 0)
            Case enumKant.euk
                Call basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Uk, Lista.text, 0, 0)
                Call basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_uk, diam.num, 0, 0)
            Case enumKant.ebyg
                Call basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Byg, Lista.text, 0, 0)
                Call basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Byg, diam.num, 0, 0)
            ' Second-layer positions reuse the top or bottom diameter parameter at first index 1
            ' and store no designation of their own.
            Case enumKant.eokLag2
                Call basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Ok, diam.num, 1, 0)
            Case enumKant.eukLag2
                Call basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_uk, diam.num, 1, 0)
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Reads mirror the writes in SetIndataParam: same parameter and same indices for each m_kant
    ''' value, so a round trip restores both values.
    ''' </summary>
    Public Sub GetIndataParam()
        Select Case m_kant
            Case enumKant.eok
                Lista.text = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Beteckning_Ok, 0, 0)
                diam.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_Ok, 0, 0)
            Case enumKant.euk
                Lista.text = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Beteckning_Uk, 0, 0)
                diam.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_uk, 0, 0)
            Case enumKant.ebyg
                Lista.text = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Beteckning_Byg, 0, 0)
                diam.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_Byg, 0, 0)
            Case enumKant.eokLag2
                diam.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_Ok, 1, 0)
            Case enumKant.eukLag2
                diam.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_uk, 1, 0)
            Case Else
        End Select
        Call Modifierad()
    End Sub

    ''' <summary>
    ''' Or, not OrElse, so both Modifierad members are evaluated on every call.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return Lista.Modifierad Or diam.Modifierad
    End Function
End Class
