' Shows and edits one shared set of load-effect inputs on the Md2ordning object, with no local
' copy kept by the form. Load fills the two combo boxes from the object's own lists. Shown then
' copies the stored values into every control through Skriv. After that, each control's Validating
' handler writes its value back to the object as focus leaves it. OK only hides the form.
Imports System.ComponentModel

''' <summary>
''' Edits the inputs on cyraDex.Construction.Lasteffekt.Md2ordning directly. Each field writes
''' its value back when it loses focus, so there is no separate apply step.
''' </summary>
Public Class dlgMd2ordning

    Private Sub dlgMd2ordning_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim i As Integer


        cmbBtgKlass.Items.Clear()
        ' The list was just cleared, so inserting at i appends in order. Item position then equals
        ' the index in Betong: with Antal 3, items sit at 0, 1 and 2. Validating relies on this
        ' when it stores SelectedIndex directly. An Antal of 0 leaves the list empty.
        For i = 0 To cyraDex.Construction.Lasteffekt.Md2ordning.Betong.Antal - 1
            cmbBtgKlass.Items.Insert(i, cyraDex.Construction.Lasteffekt.Md2ordning.Betong.Desc(i))
        Next


        cmbRandvillkor.Items.Clear()
        ' Filled the same way as the concrete classes, so list position matches Randvillkor's
        ' index. Here the items come from Randvillkor's indexed default member rather than a Desc
        ' list.
        For i = 0 To cyraDex.Construction.Lasteffekt.Md2ordning.Randvillkor.Antal - 1
            cmbRandvillkor.Items.Insert(i, cyraDex.Construction.Lasteffekt.Md2ordning.Randvillkor(i))
        Next


    End Sub

    ''' <summary>
    ''' Load has already run by the time Shown fires, so both lists are filled before Skriv sets
    ''' their Text. In WinForms, Shown fires only the first time a form instance is displayed. A
    ''' hidden instance shown again will not refresh its fields.
    ''' </summary>
    Private Sub dlgMd2ordning_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
        Call Skriv()


    End Sub

    Private Sub cmbBtgKlass_Validating(sender As Object, e As CancelEventArgs) Handles cmbBtgKlass.Validating
        ' SelectedIndex is -1 when the typed text matches no list item, and that -1 leaves the
        ' class as it was.
        cyraDex.Construction.Lasteffekt.Md2ordning.Betong.Index = cmbBtgKlass.SelectedIndex

    End Sub

    Private Sub cmbRandvillkor_Validating(sender As Object, e As CancelEventArgs) Handles cmbRandvillkor.Validating
        ' The combo position is passed straight through as the index, so this depends on the item
        ' order built in Load.
        cyraDex.Construction.Lasteffekt.Md2ordning.Randvillkor.Index = cmbRandvillkor.SelectedIndex

    End Sub


    Private Sub edtFI_betong_Validating(sender As Object, e As CancelEventArgs) Handles edtFI_betong.Validating
        ' The field's text is replaced by whatever Validate returns, so it shows the object's
        ' version of the value rather than the raw typing. e.Cancel is handed to the same call.
        edtFI_betong.Text = cyraDex.Construction.Lasteffekt.Md2ordning.FI_betong.Validate(edtFI_betong.Text, e.Cancel)

    End Sub

    Private Sub edtFI_grund_Validating(sender As Object, e As CancelEventArgs) Handles edtFI_grund.Validating
        edtFI_grund.Text = cyraDex.Construction.Lasteffekt.Md2ordning.FI_grund.Validate(edtFI_grund.Text, e.Cancel)

    End Sub

    Private Sub edtAreac_Validating(sender As Object, e As CancelEventArgs) Handles edtAreac.Validating
        edtAreac.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Areac.Validate(edtAreac.Text, e.Cancel)

    End Sub

    Private Sub edtAreas_Validating(sender As Object, e As CancelEventArgs) Handles edtAreas.Validating
        edtAreas.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Areas.Validate(edtAreas.Text, e.Cancel)

    End Sub

    Private Sub edtLengd_Validating(sender As Object, e As CancelEventArgs) Handles edtLengd.Validating
        edtLengd.Text = cyraDex.Construction.Lasteffekt.Md2ordning.lengd.Validate(edtLengd.Text, e.Cancel)

    End Sub

    Private Sub edtRotVekhetx_x_Validating(sender As Object, e As CancelEventArgs) Handles edtRotVekhetx_x.Validating
        ' The two rotation fields call Validatebase instead of Validate. Any change to how values
        ' are checked must cover both forms.
        edtRotVekhetx_x.Text = cyraDex.Construction.Lasteffekt.Md2ordning.RotVekhetx_x.Validatebase(edtRotVekhetx_x.Text, e.Cancel)


    End Sub

    Private Sub edtRotVekhety_y_Validating(sender As Object, e As CancelEventArgs) Handles edtRotVekhety_y.Validating
        edtRotVekhety_y.Text = cyraDex.Construction.Lasteffekt.Md2ordning.RotVekhety_y.Validatebase(edtRotVekhety_y.Text, e.Cancel)

    End Sub

    Private Sub edtIcx_x_Validating(sender As Object, e As CancelEventArgs) Handles edtIcx_x.Validating
        edtIcx_x.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Icx_x.Validate(edtIcx_x.Text, e.Cancel)

    End Sub

    Private Sub edtIcy_y_Validating(sender As Object, e As CancelEventArgs) Handles edtIcy_y.Validating
        edtIcy_y.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Icy_y.Validate(edtIcy_y.Text, e.Cancel)

    End Sub

    Private Sub edtIsx_x_Validating(sender As Object, e As CancelEventArgs) Handles edtIsx_x.Validating
        edtIsx_x.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Isx_x.Validate(edtIsx_x.Text, e.Cancel)

    End Sub

    Private Sub edtIsy_y_Validating(sender As Object, e As CancelEventArgs) Handles edtIsy_y.Validating
        edtIsy_y.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Isy_y.Validate(edtIsy_y.Text, e.Cancel)

    End Sub


    ''' <summary>
    ''' Skriv is the only path from the stored values to the controls, and only Shown calls it.
    ''' </summary>
    Private Sub Skriv()

        ' Desc is read here without an index, unlike the indexed Desc(i) used in Load.
        cmbBtgKlass.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Betong.Desc

        cmbRandvillkor.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Randvillkor.text

        edtFI_betong.Text = cyraDex.Construction.Lasteffekt.Md2ordning.FI_betong.txt
        edtFI_grund.Text = cyraDex.Construction.Lasteffekt.Md2ordning.FI_grund.txt
        edtAreac.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Areac.txt
        edtAreas.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Areas.txt
        edtLengd.Text = cyraDex.Construction.Lasteffekt.Md2ordning.lengd.txt
        edtRotVekhetx_x.Text = cyraDex.Construction.Lasteffekt.Md2ordning.RotVekhetx_x.txt
        edtRotVekhety_y.Text = cyraDex.Construction.Lasteffekt.Md2ordning.RotVekhety_y.txt
        edtIcx_x.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Icx_x.txt
        edtIcy_y.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Icy_y.txt
        edtIsx_x.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Isx_x.txt
        edtIsy_y.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Isy_y.txt


    End Sub


    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' Hide keeps this instance and its control values alive. Every value has already been
        ' written back by the Validating handlers.
        Me.Hide()

    End Sub

End Class
