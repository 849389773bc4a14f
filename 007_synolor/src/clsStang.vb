''' <summary>
''' Holds one frame member: its two end nodes, an Insp choice and a member type, plus an ID that
''' ID_base_1 turns into a 1-based number. Modifierad reports the member's change state and then
''' clears it.
''' </summary>
Public Class clsStang

    Public Insp As New clsAlternativLista(New String() {"++", "+0", "0+", "00"}, 0)               'Bandfel
    Public KnutJ As New clsHelTal(0, 99, 1)
    Public KnutK As New clsHelTal(0, 99, 1)
    Public meStangTypKey As enumStangTypLista = enumStangTypLista.eTaksidaa              'Ber鋒❢lsmodell

    Public ID As Integer = -1

    Private mModifierad As Boolean = False

    Public ReadOnly Property ID_base_1() As Integer
        Get
            Return ID + 1
        End Get
    End Property

    Public Property eStangTypKey() As enumStangTypLista
        Get
            eStangTypKey = meStangTypKey
        End Get
        Set(ByVal Value As enumStangTypLista)
            ' Only a real change of type marks the member modified; assigning the same value
            ' leaves the flag as it is.
            If Value <> meStangTypKey Then
                meStangTypKey = Value
                mModifierad = True   '17.03.99
            End If
        End Set
    End Property

    Public Function Modifierad() As Boolean

        ' The sub-values are folded into the flag before it is cleared, so each change is reported
        ' once.
        mModifierad = KnutJ.Modifierad() Or KnutK.Modifierad() Or Insp.Modifierad() Or mModifierad

        If mModifierad Then
            mModifierad = False
            Return True
        Else
            Return False
        End If

    End Function

End Class
