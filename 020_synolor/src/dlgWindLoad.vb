' Lets the user set reference wind speed, terrain type and reference height for the roof wind load
' held in the shared cyraDex.Construction.Load.Roof.Wind object. On load both combo boxes are
' filled from that object's lists and set to their third entries. Each change writes its index
' back to the object and calls Skriv to redisplay height and qp. Edits go straight into the shared
' object, so OK only hides the dialog.
Option Strict On
Option Explicit On
Option Infer On
Public Class dlgWindLoad

    Private tooltip As New ToolTip()
    Private Sub dlgWindLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        InitializeWind()
        InitializeTerrainType()
        Skriv()
    End Sub

    Private Sub InitializeWind()

        cmbWindLoads.Items.Clear()
        ' Inserting at index a keeps combo order equal to Vref order, so SelectedIndex maps
        ' directly onto Vref.Index.
        For a As Integer = 0 To cyraDex.Construction.Load.Roof.Wind.Vref.Antal - 1
            cmbWindLoads.Items.Insert(a, cyraDex.Construction.Load.Roof.Wind.Vref(a))
        Next
        ' Setting SelectedIndex raises SelectedIndexChanged, which stores index 2 into Vref.Index;
        ' the list needs at least three entries or this throws.
        cmbWindLoads.SelectedIndex = 2
    End Sub
    Private Sub InitializeTerrainType()
        cmbTerrainType.Items.Clear()
        For a As Integer = 0 To cyraDex.Construction.Load.Roof.Wind.TerrangTyp.Antal - 1
            cmbTerrainType.Items.Insert(a, cyraDex.Construction.Load.Roof.Wind.TerrangTyp(a))
        Next
        cmbTerrainType.SelectedIndex = 2
    End Sub

    Private Sub btnListCitiesWindLoads_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnListCitiesWindLoads.Click
        cyraDex.frm.ShowDlg(Me, dlgVindZoner)
        cmbWindLoads.Text = CStr(cyraDex.Construction.Load.Roof.Wind.Vref.text)
    End Sub
    ''' <summary>
    ''' Reads only from the model, so it must run after each model update; qp is shown with two
    ''' decimals, e.g. 0.4567 shows as 0.46.
    ''' </summary>
    Private Sub Skriv()
        With cyraDex.Construction.Load.Roof
            edtHeightRef.Text = .Wind.HRef.txt
            lblqp.Text = .Wind.qp.ToString("0.00")
        End With
    End Sub
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Hide()
    End Sub

    Private Sub cmbTerrainType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTerrainType.SelectedIndexChanged
        Select Case cmbTerrainType.SelectedIndex
            Case 0
                PictureBox1.Image = My.Resources._0
                tooltip.SetToolTip(PictureBox1, "Havs  eller kustområde expoenerat för öppet hav")
            Case 1
                PictureBox1.Image = My.Resources.I
                tooltip.SetToolTip(PictureBox1, "Sjö eller plant och horisontellt område med försumbar vegetation och utan hinder)")
            Case 2
                PictureBox1.Image = My.Resources.II
                tooltip.SetToolTip(PictureBox1, "Område med låg vegetation som gräs och enstaka hinder (träd, buskar) med minsta inbördes avstånd lika med 20 gånger hindrens höjd")
            Case 3
                PictureBox1.Image = My.Resources.III
                tooltip.SetToolTip(PictureBox1, "Område täckt med vegetation eller byggnader eller med enstaka hinder med största inbördes avstånd lika med 20 gånger hindrens höjd ( t. ex byar, förorter, skogsmark)")
            Case 4
                PictureBox1.Image = My.Resources.IV
                tooltip.SetToolTip(PictureBox1, "Område där minst 15% av arean är bebyggd och där byggnadernas medelhöjd är >15 m.")
        End Select



        ' With index -1 no case above matches, so the picture is left as it was and the model is
        ' not touched.
        If cmbTerrainType.SelectedIndex = -1 Then Exit Sub
        cyraDex.Construction.Load.Roof.Wind.TerrangTyp.Index = cmbTerrainType.SelectedIndex
        Skriv()
    End Sub

    Private Sub cmbWindLoads_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWindLoads.SelectedIndexChanged
        If cmbWindLoads.SelectedIndex = -1 Then Exit Sub
        cyraDex.Construction.Load.Roof.Wind.Vref.Index = cmbWindLoads.SelectedIndex
        Skriv()
    End Sub

    Private Sub edtHeightRef_TextChanged(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtHeightRef.Validating
        ' Runs as the box loses focus; the text Validate returns replaces what the user typed,
        ' then the display refreshes.
        edtHeightRef.Text = cyraDex.Construction.Load.Roof.Wind.HRef.Validate(edtHeightRef.Text)
        Skriv()
    End Sub


End Class
