Option Explicit On 
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Groups the load combinations and the retaining-wall results. This Rapport is a separate instance
''' from the one in clsEc710.
''' </summary>
Public Class clsLasteffekt
    '*------------------------------------------------*
    '* Lasteffekt v530                                *
    '*------------------------------------------------*

    Public LastKomb As clsLastKomb
    Public Stodmur As clsStodMur


    Public Rapport As clsRapport

    Public Sub New()
        LastKomb = New clsLastKomb
        Stodmur = New clsStodMur

        Rapport = New clsRapport
    End Sub

    ''' <summary>
    ''' Wall input is handled before the load-combination input, in both directions.
    ''' </summary>
    Public Sub SetIndataParam()
        Stodmur.SetIndataParam()
        LastKomb.comb.SetIndataParam()
    End Sub

    Public Sub GetIndataParam()
        'Spelar bara roll om vi vill kolla igenom indata innan vi laddar till programmet
        Stodmur.GetIndataParam()
        LastKomb.comb.GetIndataParam()
    End Sub
End Class
