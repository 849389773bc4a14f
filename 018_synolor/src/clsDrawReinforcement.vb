' Turns each bar in bars into a filled black drawing object at a shared paper origin and appends
' it to the caller's list; nothing is added when bars is Nothing.
Imports System.Collections.Generic

Public Class clsDrawReinforcement
    Public bars As List(Of TypeBar)
    Public Sub DrawBars(ByVal xstart As Integer, ByVal zstart As Integer, ByVal scalexy As Single, ByVal drawObjects As List(Of clsDrawObject))
        If Not IsNothing(bars) Then
            Dim bar As clsDrawObject
            For Each b As TypeBar In bars
                bar = Nothing
                bar = New clsDrawObject
                bar.xstartpaper = xstart
                bar.zstartpaper = zstart
                ' Metres are turned into millimetres, then scaled; for example xkrd 0.1 with
                ' scalexy 0.5 gives 50.
                bar.xstartgeom = CInt(b.xkrd * 1000 * scalexy)
                bar.zstartgeom = CInt(b.zkrd * 1000 * scalexy)
                bar.LineColour = enumFarg.eBlack
                bar.FillColour = enumFarg.eBlack
                bar.Jarn(scalexy, b.fi * 1000)
                drawObjects.Add(bar)
            Next
        End If
    End Sub
End Class
