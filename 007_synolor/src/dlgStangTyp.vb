' Lets the user pick a bar type from clsStangTyp. Setting nr beforehand preselects an index when
' the form is shown, and after OK hides the form the caller reads nr.
Option Strict Off
Option Explicit On

Public Class dlgStangTyp

    Dim m_ListIndex As Short


    Private Sub Form_Initialize()
        m_ListIndex = 0
    End Sub


    Private Sub dlgStangTyp_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Fill_StangCombo()
    End Sub

    Private Sub Fill_StangCombo()
        Dim i As Short

        cmbStangTyp.Items.Clear()
        For i = 0 To clsStangTyp.Instance.Count - 1
            cmbStangTyp.Items.Add(clsStangTyp.Instance.GetStangText(CShort(i)))
        Next i
        cmbStangTyp.SelectedIndex = m_ListIndex
    End Sub

    Property nr() As Short

        Get
            ' Returns the live selection rather than m_ListIndex, so it is -1 if nothing is
            ' selected.
            nr = cmbStangTyp.SelectedIndex
        End Get
        Set(ByVal Value As Short)
            m_ListIndex = Value
        End Set

    End Property

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Hide()
    End Sub

End Class
