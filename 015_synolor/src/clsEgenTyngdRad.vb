''' <summary>
''' Holds a row of three texts: Gk evaluates InfYta and Qinp as arithmetic with Calculate and
''' returns their product, so "2*3" and "4" give 24, and copy writes the texts into another row.
''' </summary>
Public Class clsEgenTyngdRad
    Public text, InfYta, Qinp As String

    Private sz As String
    Private Sub Class_Initialize_Renamed()
    End Sub
    Sub New()
        Class_Initialize_Renamed()
    End Sub
    Public ReadOnly Property Gk() As Single
        Get
            sz = InfYta
            Dim A As Single = Calculate(sz)
            sz = Qinp
            Dim q As Single = Calculate(sz)
            Return q * A
        End Get
    End Property
    Public Sub copy(ByVal p As clsEgenTyngdRad)
        p.text = text
        p.InfYta = InfYta
        p.Qinp = Qinp
    End Sub
End Class
