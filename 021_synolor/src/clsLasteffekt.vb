''' <summary>
''' Adds two clsLastKombStd combiners to the base class. Saving also writes LastKomb's Comb
''' settings, and loading also reads both combiners' Comb settings.
''' </summary>
Public Class clsLasteffekt
	Inherits clsLasteffekt_bas


    Public LastKomb As New clsLastKombStd

    Public LastKombSLS As New clsLastKombStd


    Public Overrides Sub SetIndataParam()
        MyBase.SetIndataParam()
        LastKomb.Comb.SetIndataParam()


    End Sub

    Public Overrides Sub GetIndataParam()
        MyBase.GetIndataParam()
        LastKomb.Comb.GetIndataParam()
        Me.LastKombSLS.Comb.GetIndataParam()


    End Sub


End Class
