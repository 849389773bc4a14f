' Keeps the chosen design situation and its display texts in shared fields, so every instance
' reads and writes the same state. SetLanguage fills Items in the current language, text looks up
' that list by the enum value, and sfakt and ULS derive values from the choice. Value records
' changes, Modifierad reports and clears that record, and GetIndataParam and SetIndataParam move
' the choice from and to the input-parameter store.
Option Strict Off
Option Explicit On

Public Class clsDesignsituation

    Public Shared meDesignsituation As enumDesignsituation = enumDesignsituation.Persistanttransientsituations   'Enum Designsituation
    Public Shared Items As New List(Of String)
    Public Shared cmbcount As Integer = 2
    Private Shared mbModifierad As Boolean = False

    Public Sub New()
        SetLanguage()
    End Sub

    ''' <summary>
    ''' Entry order must match the enum's numeric values, because text() indexes Items with them.
    ''' Clearing first keeps the list at three entries on every call, including each construction.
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
            Value = meDesignsituation
        End Get
        Set(ByVal value As enumDesignsituation)
            ' The Or keeps the flag set after any real change until Modifierad clears it;
            ' assigning the same value leaves the flag unchanged.
            mbModifierad = (meDesignsituation <> value) Or mbModifierad
            meDesignsituation = value
        End Set
    End Property

    Public ReadOnly Property sfakt() As Integer
        Get
            ' SLS maps to 0, Accidental to 2, and every other situation to 1.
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
        text = Items.Item(meDesignsituation)
    End Function
    Public Function ULS() As Boolean

        Return meDesignsituation <> enumDesignsituation.SLS

    End Function

    Public Sub GetIndataParam()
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
            ' Missing input falls back to the persistent and transient situation. In both branches
            ' the flag is then cleared, since the value now matches the store.
            meDesignsituation = enumDesignsituation.Persistanttransientsituations
        End If
        mbModifierad = False
    End Sub

    ''' <summary>
    ''' Reading the flag also resets it, so a second call returns False until the next change.
    ''' </summary>
    Public Function Modifierad() As Boolean
        If mbModifierad Then
            mbModifierad = False
            Return True
        End If
        Return False
    End Function
    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function

End Class
