''' <summary>
''' Pelartopp: the column top (PelarTopp), its concrete and reinforcement (BetongMaterial) and
''' the drawing of it (Graphics).
''' </summary>
Public Class clsEc209
    Public PelarTopp As New clsPelarTopp
    Public BetongMaterial As New clsConcreteMaterial
    Public Graphics As New clsGraphics

    ''' <summary>
    ''' The flags are read before SetIndataParam runs, so the return value reflects the state on
    ''' entry.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Dim b As Boolean = PelarTopp.Modifierad Or BetongMaterial.Modifierad
        Call SetIndataParam()
        Modifierad = b
    End Function

    Public Sub SetIndataParam()
        BetongMaterial.SetIndataParam()
        PelarTopp.SetIndataParam()
    End Sub

    Public Sub GetIndataParam()
        BetongMaterial.GetIndataParam()
        PelarTopp.GetIndataParam()
    End Sub
End Class
