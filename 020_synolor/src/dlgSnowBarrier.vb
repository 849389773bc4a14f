''' <summary>
''' Lets the user choose a snow load value and a height h, and shows ls and my_h for that height,
''' writing straight into the shared cyraDex.Construction.
''' </summary>
Public Class dlgSnowBarrier

    Private Sub dlgSnowBarrier_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbSnowLoad.Items.Clear()
        ' Normala lastfall
        Dim i As Integer
        For i = 0 To basCyraDex.cyraDex.Construction.Load.SnowLoad.Sk.Antal - 1
            cmbSnowLoad.Items.Insert(i, basCyraDex.cyraDex.Construction.Load.SnowLoad.Sk(i))
        Next

        ' Assigning SelectedIndex raises SelectedIndexChanged, which sets Sk.Index and already
        ' calls Skriv.
        cmbSnowLoad.SelectedIndex = 2 ' sk= 2 kN/m²
        Skriv()
    End Sub
    Private Sub Skriv()
        With basCyraDex.cyraDex.Construction
            edth.Text = .h.txt
            lblls.Text = .Load.SnowLoad.ls(.h.num).ToString("0.0")
            lblmy2.Text = .Load.SnowLoad.my_h(.h.num).ToString("0.00")
        End With
    End Sub

    Private Sub cmbSnowLoad_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSnowLoad.SelectedIndexChanged
        If cmbSnowLoad.SelectedIndex <> -1 Then
            basCyraDex.cyraDex.Construction.Load.SnowLoad.Sk.Index = cmbSnowLoad.SelectedIndex
            Skriv()
        End If
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' Hiding keeps the dialog instance; the chosen values already live in the shared model.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Wired to Validating, so it runs when focus leaves the box; the text is replaced by what
    ''' h.Validate returns.
    ''' </summary>
    Private Sub edth_TextChanged(sender As Object, e As EventArgs) Handles edth.Validating
        edth.Text = basCyraDex.cyraDex.Construction.h.Validate(edth.Text, True)
        Skriv()
    End Sub
End Class
