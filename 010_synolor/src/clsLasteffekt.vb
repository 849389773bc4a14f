''' <summary>
''' Lasteffekterna för pålgruppen (caeEc702): snittkrafterna per last och lastkombineringen per påle.
''' </summary>
Public Class clsLasteffekt
    Inherits clsLasteffekt_bas

    Public LastKomb As New clslastKombPalGrupp

    Public Overrides Sub SetIndataParam()
        MyBase.SetIndataParam()
        LastKomb.Comb.SetIndataParam()
    End Sub

    Public Overrides Sub GetIndataParam()
        MyBase.GetIndataParam()
        LastKomb.Comb.GetIndataParam()
    End Sub

End Class
