''' <summary>
''' Shows and edits a reference height and the b and d dimensions held in the shared
''' basCyraDex.cyraDex.Construction model, and displays roof wind pressure coefficients for zones A
''' to E. Skriv copies model values into the controls when the form loads and again after each input
''' box is validated, so the labels track the latest accepted values.
''' </summary>
Public Class dlgWindSecondDlg

    Private Sub dlgWindSecondDlg_Load(sender As Object, e As EventArgs) Handles Me.Load
        Skriv()
    End Sub

    Private Sub Skriv()
        With basCyraDex.cyraDex.Construction
            Me.edtHRef.Text = .Load.Roof.Wind.HRef.txt
            Me.edtd.Text = .d.txt
            Me.edtb.Text = .b.txt
            Me.lblCpe1A.Text = .Load.Roof.Wind.CpeZonA().ToString("0.00")
            Me.lblCpe1B.Text = .Load.Roof.Wind.CpeZonB().ToString("0.00")
            Me.lblCpe1C.Text = .Load.Roof.Wind.CpeZonC().ToString("0.00")
            ' Zones D and E are computed from the numeric b and d, so editing either box changes
            ' these two labels.
            Me.lblCpe1D.Text = .Load.Roof.Wind.CpeZonD(.b.num, .d.num).ToString("0.00")
            Me.lblCpe1E.Text = .Load.Roof.Wind.CpeZonE(.b.num, .d.num).ToString("0.00")
        End With
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' Hiding rather than closing keeps this form instance and its controls for later reuse.
        Me.Hide()
    End Sub

    Private Sub edtHRef_TextChanged(sender As Object, e As EventArgs) Handles edtHRef.Validating
        ' Runs on Validating, when focus leaves the box rather than per keystroke; the box shows
        ' the string Validate returns before Skriv refreshes every label.
        Me.edtHRef.Text = basCyraDex.cyraDex.Construction.Load.Roof.Wind.HRef.Validate(Me.edtHRef.Text, True)
        Skriv()
    End Sub

    Private Sub edtd_TextChanged(sender As Object, e As EventArgs) Handles edtd.Validating
        Me.edtd.Text = basCyraDex.cyraDex.Construction.d.Validate(Me.edtd.Text, True)
        Skriv()
    End Sub

    Private Sub edtb_TextChanged(sender As Object, e As EventArgs) Handles edtb.Validating
        Me.edtb.Text = basCyraDex.cyraDex.Construction.b.Validate(Me.edtb.Text, True)
        Skriv()
    End Sub
End Class
