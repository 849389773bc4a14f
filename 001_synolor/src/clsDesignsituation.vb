''' <summary>
''' Keeps the chosen design situation (persistent and transient, accidental or SLS) and its
''' localized names in shared fields, so every instance reads and changes the same value. Setting
''' Value raises a change flag that stays set until Modifierad reports and clears it. GetIndataParam
''' loads the situation and clears that flag, SetIndataParam writes it back, and
''' Modifierad_SetIndataParam stores it only after a change. sfakt and ULS derive a factor index and
''' a limit-state test from the current situation.
''' </summary>
Public Class clsDesignsituation

    Public Shared Items As New List(Of String)
    Public Shared meDesignsituation As enumDesignsituation = enumDesignsituation.Persistanttransientsituations

    Public Shared cmbcount As Integer = 2
    Private Shared mbModifierad As Boolean = False

    Sub New()
        Call SetLanguage()
    End Sub
    ''' <summary>
    ''' Rebuilds the shared name list for the current language. The list order is what text()
    ''' indexes into.
    ''' </summary>
    Public Shared Sub SetLanguage()

        If clsfrm.CurrentLanguage = enumLanguage.En Then
            Items.Clear()
            Items.Add("Persistant & transient situations")
            Items.Add("Accidental")
            Items.Add("SLS")
        Else
            Items.Clear()
            Items.Add("Varaktig dimensioneringssituation")
            Items.Add("Exceptionell dimensioneringssituation")
            Items.Add("SLS")

        End If
    End Sub
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eParam_Designsituation, meDesignsituation, 0, 0)
    End Sub

    Public Property Value() As enumDesignsituation
        Get
            Return meDesignsituation
        End Get
        Set(ByVal Value As enumDesignsituation)
            ' Or keeps an earlier unreported change: the flag stays True until Modifierad reads
            ' it, even if the value is later set back.
            mbModifierad = meDesignsituation <> Value Or mbModifierad
            meDesignsituation = Value
        End Set
    End Property
    ''' <summary>
    ''' Maps the situation to an index: 0 for SLS, 2 for accidental and 1 for anything else.
    ''' </summary>
    Public ReadOnly Property sfakt() As Integer
        Get
            Select Case meDesignsituation
                Case enumDesignsituation.SLS
                    sfakt = 0
                Case enumDesignsituation.Accidental
                    sfakt = 2
                Case Else
                    sfakt = 1
            End Select
        End Get
    End Property
    Public Function text() As String
        ' Uses the enum's numeric value directly as the list index.
        text = Items(meDesignsituation)
    End Function
    Public Function ULS() As Boolean
        ULS = meDesignsituation <> enumDesignsituation.SLS
    End Function
    Public Sub GetIndataParam()
        ' With no stored value, the situation falls back to persistent and transient. A loaded
        ' accidental situation is announced in a message box in the current language.
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eParam_Designsituation, 0, 0) Then

            meDesignsituation = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eParam_Designsituation, 0, 0)
            If meDesignsituation = enumDesignsituation.Accidental Then
                If clsfrm.CurrentLanguage = enumLanguage.En Then
                    MsgBox("Accidental design situation is choosed", MsgBoxStyle.Information)
                Else
                    MsgBox("Exceptionell dimensioneringssituation är vald", MsgBoxStyle.Information)
                End If
            End If
        Else
            meDesignsituation = enumDesignsituation.Persistanttransientsituations
        End If
        ' Loading is not an edit, so the change flag is cleared.
        mbModifierad = False
    End Sub

    Public Function Modifierad() As Boolean
        Modifierad = mbModifierad
        If mbModifierad Then mbModifierad = False
    End Function
    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function
End Class
