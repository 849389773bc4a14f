''' <summary>
''' Betongklassen (Eurocode 2 tabell 3.1): den valda klassens text (Desc), fck [MPa] och
''' Ecm [GPa]. Desc(i) är texten för klass i, 0 till Antal - 1.
''' </summary>
Public Class clsConcrete
    Private Shared ReadOnly Klasser() As String = {"C12/15", "C16/20", "C20/25", "C25/30", "C30/37", "C35/45", "C40/50", "C45/55", "C50/60", "C55/67", "C60/75", "C70/85", "C80/95", "C90/105"}
    Private Shared ReadOnly fckKlass() As Integer = {12, 16, 20, 25, 30, 35, 40, 45, 50, 55, 60, 70, 80, 90}

    Private mIndex As Integer = 4
    Private mModifierad As Boolean

    Public ReadOnly Property Antal() As Integer
        Get
            Return Klasser.Length
        End Get
    End Property

    ''' <summary>Den valda klassen; ett index utanför listan (-1) ändrar inget.</summary>
    Public Property Index() As Integer
        Get
            Return mIndex
        End Get
        Set(ByVal value As Integer)
            If value >= 0 And value < Klasser.Length And value <> mIndex Then
                mIndex = value
                mModifierad = True
            End If
        End Set
    End Property

    Public ReadOnly Property Desc() As String
        Get
            Return Klasser(mIndex)
        End Get
    End Property

    Public ReadOnly Property Desc(ByVal i As Integer) As String
        Get
            Return Klasser(i)
        End Get
    End Property

    ''' <summary>Karakteristisk tryckhållfasthet [MPa].</summary>
    Public ReadOnly Property fck() As Single
        Get
            Return fckKlass(mIndex)
        End Get
    End Property

    ''' <summary>Elasticitetsmodul [GPa], Ecm = 22 (fcm / 10)^0,3 med fcm = fck + 8.</summary>
    Public ReadOnly Property Ecm() As Single
        Get
            Return CSng(22.0 * ((fck + 8.0) / 10.0) ^ 0.3)
        End Get
    End Property

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamLong(enumInPar.eBetong_Klass, fckKlass(mIndex), 0, 0)
    End Sub

    Public Sub GetIndataParam()
        Dim i As Integer = Array.IndexOf(fckKlass, CInt(cyraDex.InputParam.GetIndataParamLong(enumInPar.eBetong_Klass, 0, 0)))
        If i >= 0 Then Index = i
    End Sub

    ''' <summary>Läs och nollställ: True en gång efter att klassen har ändrats.</summary>
    Public Function Modifierad() As Boolean
        Modifierad = mModifierad
        mModifierad = False
    End Function
End Class
