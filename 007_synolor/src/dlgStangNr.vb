' Lets the user pick a bar by number. Load presets index 0, or closes the form when the bar list
' is empty. Shown fills the labels and selects the stored index, and OK stores the choice in nr
' and returns DialogResult.Yes.
Option Strict Off
Option Explicit On

Public Class dlgStangNr

    Dim m_ListIndex As Short = -1

    Private Sub dlgStangNr_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Fill_StangCombo()
    End Sub

    Private Sub Fill_StangCombo()
        Dim i As Short

        cmbStanger.Items.Clear()
        For i = 0 To basCyraDex.cyraDex.Construction.StangFile.Antal - 1
            ' Labels are 1-based, so index 0 shows as "Stång 1".
            cmbStanger.Items.Add("Stång " & (i + 1).ToString("#0"))
        Next i
        cmbStanger.SelectedIndex = m_ListIndex
    End Sub

    Property nr() As Short

        Get
            Return m_ListIndex
        End Get
        Set(ByVal Value As Short)
            m_ListIndex = Value
        End Set

    End Property

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        nr = cmbStanger.SelectedIndex
        Me.DialogResult = DialogResult.Yes
    End Sub

    Private Sub dlgStangNr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If clsStangFile.Lista.Count <= 0 Then
            Me.Close()
            'stang=0 => stanglista är tom!
            m_ListIndex = -1
        Else
            ' This overwrites any value assigned through nr before the form loaded.
            m_ListIndex = 0

        End If
    End Sub
End Class
