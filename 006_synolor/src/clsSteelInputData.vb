''' <summary>
''' Holds the steel design input for one cross-section row: the steel grade, yes/no options, numeric
''' inputs for lengths, Kcr and psi, and a moment-distribution choice list. GetIndataParam loads the
''' values for row id from the shared input store, and SetIndataParam writes them back.
''' Modifierad_SetIndataParam writes only when some value reports a change. The Konstruktion setter
''' rebuilds the choice list, and MomentfordelningAutomatiskt, ShowPsi and eMomentfordelning read
''' its index differently depending on the kind set there.
''' </summary>
Public Class clsSteelInputData
    Public pSteelGrade As clsSteelGrade

    Public m_Konstruktion As enumKonstruktion

    Public MomentfordelningLista As New clsAlternativLista
    Public BuckForh As New clsCheckJN(False)
    Public Stagad_Veka As New clsCheckJN(False)
    Public Knacklangd As New clsCheckJN(False)
    Public Rot90 As New clsCheckJN(False)
    Public Stagad_Kontinuerligt As New clsCheckJN(False)

    Public psi As New clsFlyttal(-1.0F, 1.0F, "###0.0", 1.0F)
    Public L1Ok As New clsFlyttal(0.0F, 999.0F, "###0.0", 0.6F)
    Public L1Uk As New clsFlyttal(0.0F, 999.0F, "###0.0", 0.6F)
    Public Kcr As New clsFlyttal(0.5F, 3.0F, "###0.0", 1.0F)
    Public Lky As New clsFlyttal(0.0F, 999.0F, "###0.0", 6.0F)
    Public Lkz As New clsFlyttal(0.0F, 999.0F, "###0.0", 6.0F)
    ''' <summary>
    ''' Row number used for most reads and writes to the store; the Lky and Lkz values use row 0
    ''' instead.
    ''' </summary>
    Public id As Integer = 0

    Public Sub New()
        ' Starts with S355J2 until GetIndataParam loads the stored grade.
        Me.pSteelGrade = clsListOfSteelGrades.Instance.pSteelStdGradeTruss()
    End Sub

    ''' <summary>
    ''' Index 0 means "Automatiskt" only in the eBalkPelare list. For ePelare it is "Ändmoment", so
    ''' this is then always false.
    ''' </summary>
    Public Function MomentfordelningAutomatiskt() As Boolean
        Select Case Me.m_Konstruktion
            Case enumKonstruktion.ePelare
                Return False
            Case Else
                Return Me.MomentfordelningLista.Index = 0
        End Select
    End Function

    ''' <summary>
    ''' Both cases pick the "Ändmoment" entry, which sits at index 0 for ePelare and at index 1 for
    ''' eBalkPelare, after "Automatiskt".
    ''' </summary>
    Public Function ShowPsi() As Boolean
        Select Case Me.m_Konstruktion
            Case enumKonstruktion.ePelare
                Return Me.MomentfordelningLista.Index = 0
            Case Else
                Return Me.MomentfordelningLista.Index = 1
        End Select
    End Function

    ''' <summary>
    ''' Converts between list index and enumRandv_Mcr. For ePelare the list order equals the enum
    ''' order; otherwise "Automatiskt" at index 0 shifts it by one. For example, eJamtutbredd_L_L
    ''' (1) is index 1 for ePelare and index 2 for eBalkPelare, and index 0 there reads back as -1.
    ''' </summary>
    Public Property eMomentfordelning() As clsec3_Analys.enumRandv_Mcr
        Get
            Select Case Me.m_Konstruktion
                Case enumKonstruktion.ePelare
                    Return Me.MomentfordelningLista.Index
                Case Else
                    Return Me.MomentfordelningLista.Index - 1
            End Select
        End Get
        Set(ByVal eMoment As clsec3_Analys.enumRandv_Mcr)
            Select Case Me.m_Konstruktion
                Case enumKonstruktion.ePelare
                    Me.MomentfordelningLista.Index = eMoment
                Case Else
                    Me.MomentfordelningLista.Index = eMoment + 1
            End Select
        End Set
    End Property

    Public ReadOnly Property KontinuerligtStagad() As String
        Get
            ' Returns "J" only when both Stagad_Veka and Stagad_Kontinuerligt are true; if either
            ' is false it returns "N".
            If Me.Stagad_Veka.Value And
               Me.Stagad_Kontinuerligt.Value Then
                Return "J"
            Else
                Return "N"
            End If
        End Get
    End Property


    ''' <summary>
    ''' Beroende på vilken objekt man konstruerar lista
    ''' kan alternativen vara olika. 
    ''' </summary>
    Public WriteOnly Property Konstruktion() As enumKonstruktion
        Set(ByVal eKon As enumKonstruktion)
            Me.m_Konstruktion = eKon
            ' A new list replaces the old one and drops its previous selection. Any other
            ' construction kind keeps the current list and only stores m_Konstruktion.
            Select Case eKon
                Case enumKonstruktion.ePelare
                    Me.MomentfordelningLista = Nothing
                    Me.MomentfordelningLista = New clsAlternativLista
                    Me.MomentfordelningLista.MaxAntal = 7
                    Me.MomentfordelningLista.AddItem = "Ändmoment" 'Konstant moment
                    Me.MomentfordelningLista.AddItem = "Fritt upplagd, q-last"
                    Me.MomentfordelningLista.AddItem = "Fritt upplagd, punktlast"
                    Me.MomentfordelningLista.AddItem = "Fast inspänd, q-last"
                    Me.MomentfordelningLista.AddItem = "Fast inspänd, punktlast"
                    Me.MomentfordelningLista.AddItem = "Ensidigt inspänd, q-last"
                    Me.MomentfordelningLista.AddItem = "Ensidigt inspänd, punktlast"
                    Me.MomentfordelningLista.AddItem = "AccessSteelRafter" 'Access Steel rafter
                Case enumKonstruktion.eBalkPelare
                    Me.MomentfordelningLista = Nothing
                    Me.MomentfordelningLista = New clsAlternativLista
                    Me.MomentfordelningLista.MaxAntal = 8
                    Me.MomentfordelningLista.AddItem = "Automatiskt"
                    Me.MomentfordelningLista.AddItem = "Ändmoment" 'Konstant moment
                    Me.MomentfordelningLista.AddItem = "Fritt upplagd, q-last"
                    Me.MomentfordelningLista.AddItem = "Fritt upplagd, punktlast"
                    Me.MomentfordelningLista.AddItem = "Fast inspänd, q-last"
                    Me.MomentfordelningLista.AddItem = "Fast inspänd, punktlast"
                    Me.MomentfordelningLista.AddItem = "Ensidigt inspänd, q-last"
                    Me.MomentfordelningLista.AddItem = "Ensidigt inspänd, punktlast"
                    Me.MomentfordelningLista.AddItem = "AccessSteelRafter" 'Access Steel rafter
            End Select
        End Set
    End Property

    Public Sub GetIndataParam()
        ' The stored text is resolved through GetpSteelGrade, so an unknown grade becomes S355J2
        ' and the standard is chosen by name alone.
        Me.pSteelGrade = clsListOfSteelGrades.Instance.GetpSteelGrade(basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Kvalite, Me.id, 0))
        Me.BuckForh.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_BuckForh, Me.id, 0)
        Me.Stagad_Veka.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Veka, Me.id, 0)
        Me.Stagad_Kontinuerligt.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Kontinuerligt, Me.id, 0)

        Me.L1Ok.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lv_Ok, Me.id, 0)
        Me.L1Uk.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_lv_Uk, Me.id, 0)
        Me.Kcr.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Kcr, Me.id, 0)
        ' Reads row 0 rather than id, so every row reads and writes the same two lengths.
        Me.Lky.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lkx, 0, 0)
        Me.Lkz.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lky, 0, 0)

        Modifierad()
    End Sub

    Public Sub SetIndataParam()
        ' Only the matched name variant is stored, not the standard, so a grade listed under two
        ' standards reloads as the first one in the catalogue.
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Kvalite, Me.pSteelGrade.Grade(), Me.id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_BuckForh, Me.BuckForh.ValueJN, Me.id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Veka, Me.Stagad_Veka.ValueJN, Me.id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Kontinuerligt, Me.Stagad_Kontinuerligt.ValueJN, Me.id, 0)

        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lv_Ok, Me.L1Ok.num, Me.id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_lv_Uk, Me.L1Uk.num, Me.id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Kcr, Me.Kcr.num, Me.id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lkx, Me.Lky.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lky, Me.Lkz.num, 0, 0)
    End Sub

    ''' <summary>
    ''' Kcr is part of this check, so a change to Kcr alone also triggers
    ''' Modifierad_SetIndataParam to save.
    ''' </summary>
    Public Function Modifierad() As Boolean
        ' Or evaluates every flag, and any single true flag is enough to report a change.
        Return Me.pSteelGrade.Modifierad Or
               Me.BuckForh.Modifierad Or
               Me.Stagad_Veka.Modifierad Or
               Me.Stagad_Kontinuerligt.Modifierad Or
               Me.L1Ok.Modifierad Or
               Me.L1Uk.Modifierad Or
               Me.Kcr.Modifierad Or
               Me.Lky.Modifierad Or
               Me.Lkz.Modifierad Or
               Me.Rot90.Modifierad
    End Function

    ''' <summary>
    ''' Writes back and returns True when any flag is set; the flags themselves are not cleared
    ''' here.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        If Me.Modifierad() Then
            Me.SetIndataParam()
            Return True
        End If
        Return False
    End Function

End Class
