''' <summary>
''' The section at the clicked x of the main view, with its bars and stirrups
''' (Construction.GenereraTvarsnittVisa prepares ActualSection; Graphics eShowSection draws it).
''' </summary>
Public Class dlgTvarsnittVisa
    Private drawObjects As New List(Of clsDrawObject)

    Private Sub DrawGraphics()
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.eShowSection
            .Create(pictGrafik.Width, pictGrafik.Height, drawObjects)
        End With
    End Sub

    Private Sub pictGrafik_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles pictGrafik.Paint
        e.Graphics.Clear(Color.White)
        DrawGraphics()
        For Each obj As clsDrawObject In drawObjects
            obj.Plot(e.Graphics, True, False)
        Next
    End Sub

    Private Sub dlgTvarsnittVisa_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
        pictGrafik.Invalidate()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        Me.Hide()
    End Sub
End Class
