Public Class dlgSnowPockets
    Private Sub dlgSnowPockets_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbSnowLoad.Items.Clear()
        For k As Integer = 0 To cyraDex.Construction.Load.SnowLoad.Sk.Antal - 1
            cmbSnowLoad.Items.Insert(k, cyraDex.Construction.Load.SnowLoad.Sk.Item(k))
        Next
        ' Assumes at least three entries. Setting the index raises SelectedIndexChanged, which
        ' stores it in Sk.Index and redraws before Skriv runs again below.
        cmbSnowLoad.SelectedIndex = 2

        Skriv()

    End Sub
    Private Sub cmbSnowLoad_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSnowLoad.SelectedIndexChanged

        ' Sk.Index is shared state, so the chosen entry stays in Construction after the dialog
        ' hides.
        cyraDex.Construction.Load.SnowLoad.Sk.Index = cmbSnowLoad.SelectedIndex
        Skriv()

    End Sub
    ''' <summary>
    ''' Redraws every label from the current Construction values; each edit and combo change ends
    ''' here.
    ''' </summary>
    Private Sub Skriv()
        With cyraDex.Construction

            alpha.Text = cyraDex.Construction.alpha1.txt

            edtb1.Text = cyraDex.Construction.b1.txt
            edtb2.Text = cyraDex.Construction.b2.txt
            edth.Text = cyraDex.Construction.h.txt

            ' lls depends only on h and feeds both mys and my1.
            Dim lls = .Load.SnowLoad.ls(.h.num)
            lblls.Text = lls.ToString("0.00")

            ' Rounding through a two-decimal string before adding keeps my2 equal to the shown
            ' parts: 0.806 and 1.236 give 2.05, not 2.04.
            Dim mys = CSng(.Load.SnowLoad.mys(.alpha1.num, .b1.num, lls).ToString("0.00"))
            lblmys.Text = mys.ToString("0.00")
            Dim myw = CSng(.Load.SnowLoad.myw(.b1.num, .b2.num, .h.num).ToString("0.00"))
            lblmyw.Text = myw.ToString("0.00")

            Dim my2 = mys + myw
            lblmy2.Text = my2.ToString("0.00")

            Dim my1 = .Load.SnowLoad.my1(my2, .b2.num, lls)
            lblmy1.Text = my1.ToString("0.00")


        End With

    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' Hiding rather than closing keeps this form instance and its fields for the next show.
        Me.Hide()

    End Sub

    Private Sub alpha_Validating(sender As Object, e As EventArgs) Handles alpha.Validating
        ' The text returned by Validate replaces the entry before the labels are recalculated.
        alpha.Text = cyraDex.Construction.alpha1.Validate(alpha.Text, True)
        Skriv()
    End Sub

    Private Sub edtb1_Validating(sender As Object, e As EventArgs) Handles edtb1.Validating
        edtb1.Text = cyraDex.Construction.b1.Validate(edtb1.Text, True)
        Skriv()
    End Sub

    Private Sub edtb2_Validating(sender As Object, e As EventArgs) Handles edtb2.Validating
        edtb2.Text = cyraDex.Construction.b2.Validate(edtb2.Text, True)
        Skriv()
    End Sub

    Private Sub edth_Validating(sender As Object, e As EventArgs) Handles edth.Validating
        edth.Text = cyraDex.Construction.h.Validate(edth.Text, True)
        Skriv()
    End Sub
End Class
