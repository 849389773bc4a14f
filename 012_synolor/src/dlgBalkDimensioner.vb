' Lets the user pick a beam dimension from the section's list and makes it the current one. The
' list is filled in collection order, so a list index is also the dimension's position.
' OKButton_Click stores that index in CurrentBalkDimension and then calls SetBalkDimension.
Partial Public Class dlgBalkDimensioner

    Private listindex As Int32 = 2

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub dlgBalkDimensioner_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.listBalkDimensioner.Items.Clear()
        For Each bd As BalkDimension In basCyraDex.cyraDex.Construction.Section.BalkDimensioner
            listBalkDimensioner.Items.Add(bd.text)
        Next bd

        listBalkDimensioner.SelectedIndex = basCyraDex.cyraDex.Construction.Section.CurrentBalkDimension

        OKButton.Text = basCyraDex.cyraDex.frm.OKButtonCaptionStang()

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If listBalkDimensioner.SelectedIndex <> -1 Then
            Me.listindex = listBalkDimensioner.SelectedIndex
            basCyraDex.cyraDex.Construction.Section.CurrentBalkDimension = listBalkDimensioner.SelectedIndex
            basCyraDex.cyraDex.Construction.Section.SetBalkDimension()
        End If
        ' The form is hidden rather than closed, whether or not anything was selected.
        Me.Hide()
    End Sub
End Class
