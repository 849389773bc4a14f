''' <summary>
''' Keeps the selected design situation (persistent/transient, accidental or SLS) in shared fields,
''' so every instance reads and writes the same value and the same change flag. The Value setter
''' marks a change and Modifierad reads and clears it. GetIndataParam and SetIndataParam move the
''' value through cyraDex.InputParam, and Items supplies the display names in the current language.
''' </summary>
Public Class clsDesignsituation
    Public Shared meDesignsituation As enumDesignsituation = enumDesignsituation.Persistanttransientsituations

    ''' <summary>
    ''' text() indexes this list by the enum's integer value, so the Add order must follow the
    ''' enum's numbering.
    ''' </summary>
    Public Shared Items As New Generic.List(Of String)

    Public Shared cmbcount As Integer = 2

    Sub New()
        MyBase.New()

        Call SetLanguage()
    End Sub

    ''' <summary>
    ''' Runs from every constructor, so creating any instance rebuilds the shared list in the
    ''' current language.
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
    Private Shared mbModifierad As Boolean = False

    Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eParam_Designsituation, meDesignsituation, 0, 0)
    End Sub

    Property Value As enumDesignsituation
        Set(value As enumDesignsituation)
            ' A change sets the flag. Assigning the same value leaves an earlier change flag in
            ' place until Modifierad clears it.
            mbModifierad = Not meDesignsituation = value Or mbModifierad
            meDesignsituation = value
        End Set
        Get
            Return meDesignsituation
        End Get
    End Property


    ''' <summary>
    ''' Returns 0 for SLS, 2 for accidental and 1 for any other situation.
    ''' </summary>
    ReadOnly Property sfakt As Integer

        Get
            Select Case meDesignsituation
                Case enumDesignsituation.SLS

                    Return 0.0#

                Case enumDesignsituation.Accidental

                    Return 2.0#

                Case Else

                    Return 1.0#


            End Select


        End Get

    End Property

    Function text() As String
        text = Items(meDesignsituation)
    End Function


    Function ULS() As Boolean
        ULS = Not meDesignsituation = enumDesignsituation.SLS
    End Function

    Sub GetIndataParam()
        ' When the key is missing, the situation falls back to persistent/transient. Loading an
        ' accidental situation shows a message box on every load. The flag is cleared afterwards,
        ' so a load is not seen as an edit.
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

        mbModifierad = False


    End Sub
    '   Return = sant  => Modifierad
    Function Modifierad() As Boolean
        If mbModifierad Then
            mbModifierad = False
            Return True
        Else
            Return False
        End If
    End Function

    Function Modifierad_SetIndataParam() As Boolean
        Dim bModifierad As Boolean

        bModifierad = Modifierad()

        If bModifierad Then Call SetIndataParam()

        Return bModifierad
    End Function

End Class
