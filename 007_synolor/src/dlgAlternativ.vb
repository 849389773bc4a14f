''' <summary>
''' The drawing's options: the drawing area (m) used when the window is not automatic, the
''' automatic window that fits the frame, and the grid.
''' </summary>
Public Class dlgAlternativ

    Private Sub dlgAlternativ_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        With cyraDex.Construction
            edtDx.Text = .dxwindow.txt
            edtDz.Text = .dzwindow.txt
            chkAuto.Checked = .isAutoWindow.Value
            chkGrid.Checked = .isGrid.Value
        End With
    End Sub

    Private Sub edtDx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDx.Validating
        edtDx.Text = cyraDex.Construction.dxwindow.Validate(edtDx.Text, e.Cancel)
    End Sub
    Private Sub edtDz_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDz.Validating
        edtDz.Text = cyraDex.Construction.dzwindow.Validate(edtDz.Text, e.Cancel)
    End Sub

    ''' <summary>The automatic window is as ticked here, whether or not the area was changed.</summary>
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        With cyraDex.Construction
            .dxwindow.Modifierad()
            .dzwindow.Modifierad()
            .isAutoWindow.Value = chkAuto.Checked
            .isGrid.Value = chkGrid.Checked
        End With
        Me.Hide()
    End Sub
End Class
