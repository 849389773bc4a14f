''' <summary>
''' Edits one clsYtLast object. Each time the form is shown, it clears the delete flag and fills the
''' edit boxes from the object's field texts. Each box's Validating handler passes its text through
''' the matching field's Validate and writes the result back. OK and Delete only hide the form, and
''' the caller then reads Delete() to learn which one ended it. pYtlast must be set before showing,
''' because skriv and the validating handlers use it.
''' </summary>
Public Class dlgYtlast

    ''' <summary>
    ''' Set only by btnDelete_Click and cleared in every Shown, so a reused dialog does not report
    ''' an earlier delete.
    ''' </summary>
    Private m_bDelete As Boolean

    Property pYtlast As clsYtLast

#Region "Click & change procedures"

    Private Sub btnListaEgenvikter_Click(sender As Object, e As EventArgs) Handles btnListaEgenvikter.Click
        Dim x As Single = btnListaEgenvikter.Left
        Dim y As Single = btnListaEgenvikter.Top

        ' Opens dlgEgenviktBetong at this button's top-left corner. Afterwards Gk takes the value
        ' in cyraDex.Construction.Load.Floor.Egentyngd, replacing whatever was typed, and the box
        ' is refreshed from Gk's text.
        cyraDex.frm.ShowDlgXY(Me, dlgEgenviktBetong, x, y)

        pYtlast.Gk.num = cyraDex.Construction.Load.Floor.Egentyngd.num
        edtGk.Text = pYtlast.Gk.txt
    End Sub

    Private Sub dlgYtlast_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        'reset the delete flag
        m_bDelete = False
        'visar senaste värden vid visning 
        skriv()
    End Sub

    WriteOnly Property DeleteButton_Visible As Boolean
        Set(value As Boolean)
            btnDelete.Visible = value
        End Set
    End Property

    Private Sub dlgYtlast_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
    End Sub

    Private Sub edtRadx1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtRadx1.Validating
        ' The text returned by Validate replaces the box content, and e.Cancel is handed to
        ' Validate so it can hold focus on a rejected entry.
        edtRadx1.Text = pYtlast.Radx1.Validate(edtRadx1.Text, e.Cancel)
    End Sub

    Private Sub edtRadx2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtRadx2.Validating
        edtRadx2.Text = pYtlast.Radx2.Validate(edtRadx2.Text, e.Cancel)
    End Sub

    Private Sub edtRady1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtRady1.Validating
        edtRady1.Text = pYtlast.Rady1.Validate(edtRady1.Text, e.Cancel)
    End Sub

    Private Sub edtRady2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtRady2.Validating
        edtRady2.Text = pYtlast.Rady2.Validate(edtRady2.Text, e.Cancel)
    End Sub

    Private Sub edtGk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtGk.Validating
        edtGk.Text = pYtlast.Gk.Validate(edtGk.Text, e.Cancel)
    End Sub

    Private Sub edtQkb_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtQkb.Validating
        edtQkb.Text = pYtlast.Qkb.Validate(edtQkb.Text, e.Cancel)
    End Sub

    Private Sub edtQkf_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtQkf.Validating
        edtQkf.Text = pYtlast.Qkf.Validate(edtQkf.Text, e.Cancel)
    End Sub

    Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs) Handles OKButton.Click
        ' Hiding instead of closing keeps the form alive, so the caller can still read Delete()
        ' and the edited pYtlast.
        Me.Hide()
    End Sub

    Private Sub btnDelete_Click(sender As System.Object, e As System.EventArgs) Handles btnDelete.Click
        m_bDelete = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' True only when the latest showing ended through btnDelete; OK or any other close leaves it
    ''' false.
    ''' </summary>
    Public Function [Delete]() As Boolean
        Return m_bDelete
    End Function
#End Region

    ''' <summary>
    ''' Copies the current text of each pYtlast field into its box, overwriting anything left from
    ''' an earlier showing.
    ''' </summary>
    Private Sub skriv()
        edtRadx1.Text = pYtlast.Radx1.txt
        edtRadx2.Text = pYtlast.Radx2.txt

        edtRady1.Text = pYtlast.Rady1.txt
        edtRady2.Text = pYtlast.Rady2.txt

        edtGk.Text = pYtlast.Gk.txt
        edtQkb.Text = pYtlast.Qkb.txt
        edtQkf.Text = pYtlast.Qkf.txt

    End Sub


End Class
