''' <summary>
''' Holds a selection in Lista, built from clsRebar_bas.RebarList, and a single-precision value in
''' diam, and copies both to and from the shared input parameter store. The lage setter chooses
''' which parameters GetIndataParam and SetIndataParam use, so it must be assigned before either is
''' called.
''' </summary>
Public Class clsArmering
    Public Lista As clsAlternativLista
    Public diam As clsFlyttal
    ''' <summary>
    ''' Chooses the parameter entries for GetIndataParam and SetIndataParam; until lage is assigned
    ''' it holds the enum's default value.
    ''' </summary>
    Dim m_kant As enumKant

    Sub New()
        Lista = New clsAlternativLista(clsRebar_bas.RebarList, 3)
        diam = New clsFlyttal(0.001, 0.099, "###.0", 0.016)
        Modifierad()
    End Sub

    ''' <summary>
    ''' Write-only; it changes which entries are used but does not reload or resave any values.
    ''' </summary>
    Public WriteOnly Property lage() As enumKant
        Set(ByVal value As enumKant)
            m_kant = value
        End Set
    End Property
    Public Sub SetIndataParam()
        ' eok, euk and ebyg write both the text and the diameter at slot 0 of their own
        ' parameters; any other m_kant value writes nothing.
        Select Case m_kant
            Case enumKant.eok
                basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Ok, Lista.text, 0, 0)
                basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Ok, diam.num, 0, 0)
            Case enumKant.euk
                basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Uk, Lista.text, 0, 0)
                basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_uk, diam.num, 0, 0)
            Case enumKant.ebyg
                basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Byg, Lista.text, 0, 0)
                basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Byg, diam.num, 0, 0)
            ' The second-layer cases reuse the Ok and uk diameter parameters at slot 1 and store
            ' no text, so Lista is not saved for them.
            Case enumKant.eokLag2
                basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Ok, diam.num, 1, 0)
            Case enumKant.eukLag2
                basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_uk, diam.num, 1, 0)
        End Select
    End Sub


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
            ' Mirrors SetIndataParam: for eokLag2 and eukLag2 only diam is loaded, from slot 1,
            ' and Lista keeps its current text.
            Case enumKant.eokLag2
                diam.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_Ok, 1, 0)
            Case enumKant.eukLag2
                diam.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_uk, 1, 0)
        End Select

        Modifierad()
    End Sub
    ''' <summary>
    ''' Uses Or, so both Lista.Modifierad and diam.Modifierad are always evaluated.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return Lista.Modifierad Or diam.Modifierad
    End Function

End Class
