' Edits one bar (clsStang) that the caller assigns to the public Stang field before the form
' loads. Load fills the boundary-condition and bar-type combos, Shown writes the bar's current
' values into them, and each combo's Validating handler writes the chosen index back into the bar.
' Forces for the bar are created through the force dialog and appended to the construction's load
' list. OK only hides the form, so the caller keeps the edited bar.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Public Class dlgStang

	''' <summary>
	''' Must be set before Load runs, because the handlers read it directly.
	''' </summary>
	Public Stang As clsStang

    Private Sub btnDiagram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDiagram.Click
        ' Diagram data is built first, and StangId holds this bar's ID only while the diagram is
        ' shown; ResetStangId clears it once the call returns.
        basCyraDex.cyraDex.Construction.SkapaUnderlagDiagram()
        basCyraDex.cyraDex.Construction.Graphics.StangId = Stang.ID
        basCyraDex.cyraDex.frm.ShowDiagramMainSize(frmDiagram)
        basCyraDex.cyraDex.Construction.Graphics.ResetStangId()
    End Sub

    Private Sub dlgStang_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Skriv()
    End Sub

    Private Sub dlgStang_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim ToolTip11 As New ToolTip()

        cmbRandvillkor.Items.Clear()
        ' Items are added in index order, so a combo index equals the Insp index written back in
        ' Validating.
        For i As Short = 0 To Stang.Insp.Antal - 1
            cmbRandvillkor.Items.Add(Stang.Insp(i))
        Next

        cmbStangTyp.Items.Clear()
        For i As Short = 0 To clsStangTyp.Instance.Count - 1
            cmbStangTyp.Items.Add(clsStangTyp.Instance.GetStangText(i))
        Next

        ToolTip11.SetToolTip(btnDiagram, "Visa diagram för aktuell stång")


    End Sub

	''' <summary>
	''' Maps toolbar item names to force types; a name not listed does nothing.
	''' </summary>
	Private Sub tbToolBar_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

        Dim buttonItem As String = e.ClickedItem.Name

        Select Case buttonItem
            Case "buttonPunktKraft"
                mnuAddKraft_Click(clsForce_bas.enumForceType.Punktkraft)
            Case "buttonMomentKraft"
                mnuAddKraft_Click(clsForce_bas.enumForceType.Punktmoment)
            Case "buttonUtbreddKraft"
                mnuAddKraft_Click(clsForce_bas.enumForceType.Jamtutbredd)
            Case "buttonTrapetsKraft"
                mnuAddKraft_Click(clsForce_bas.enumForceType.Trapets)

        End Select

	End Sub

    Private Sub cmbRandvillkor_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbRandvillkor.Validating
        ' With no selection, SelectedIndex is -1 and that value is stored.
        Stang.Insp.Index = cmbRandvillkor.SelectedIndex
        e.Cancel = False
    End Sub

    Private Sub cmbStangTyp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbStangTyp.Validating
        Stang.eStangTypKey = cmbStangTyp.SelectedIndex
        e.Cancel = False
    End Sub

    Private Sub mnuAddKraft_Click(ByVal e As clsForce_bas.enumForceType)

        dlgKraft.Force = New clsForce
        ' The shared beam length is set to this bar's length before the force dialog opens.
        clsForce_bas.BalkLengd = basCyraDex.cyraDex.Construction.GetStangLengd(Stang)

        dlgKraft.Force.AddStang(Stang.ID)
        dlgKraft.Force.Typ = e
        dlgKraft.DeleteButton_Visible = False

        basCyraDex.cyraDex.frm.ShowDlgXY(Me, dlgKraft, 0, 0)
        ' The force is appended once the dialog returns.
        basCyraDex.cyraDex.Construction.Load.ForceList.add(dlgKraft.Force)
    End Sub

    Private Sub Skriv()

        cmbRandvillkor.Text = Stang.Insp.text
        'Stangtyp
        cmbStangTyp.Text = clsStangTyp.Instance.GetStangText(Stang.eStangTypKey)

    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Hide()
    End Sub

End Class
