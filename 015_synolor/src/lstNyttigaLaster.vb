''' <summary>
''' Lists every imposed load of clsNyttigLastRad.Lista (snow zones, floor categories and the
''' project-unique loads) with its q and psi factors.
''' </summary>
Public Class lstNyttigaLaster

    Private Sub lstNyttigaLaster_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim Rad As New clsNyttigLastRad
        listLaster.Items.Clear()
        For i As Integer = 0 To Rad.Lista.Antal - 1
            ' eId selects the row and makes the snow or floor-load object that q and psi read.
            Rad.eId = CType(i, enumNyttigLastRad)
            listLaster.Items.Add(New ListViewItem(New String() {Rad.text, Rad.q.ToString("0.00"),
                Rad.psi0.ToString("0.00"), Rad.psi1.ToString("0.00"), Rad.psi2.ToString("0.00")}))
        Next i
    End Sub

    Private Sub btnStang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStang.Click
        Me.Hide()
    End Sub

End Class
