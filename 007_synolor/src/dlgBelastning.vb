''' <summary>
''' The loads of the frame at a glance: the load types (free or bound), the bar and node loads and
''' the load combinations with their factors. Nästa and Föregående set Status for the load guide.
''' </summary>
Public Class dlgBelastning
    Private m_Status As enumDialogStatus

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    Private Sub dlgBelastning_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        txtBelastning.Text = BelastningText()
        OKButton.Select()
        ' Stays eBreak unless a button sets it, so closing the window reads as a break.
        m_Status = enumDialogStatus.eBreak
    End Sub

    ''' <summary>The lists, one line per load type, load and combination.</summary>
    Public Function BelastningText() As String
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("Laster")
        For n As Integer = 0 To clsLoadType_Base.Lista.Count - 1
            sb.AppendLine(String.Format("{0,3}  {1,-25} {2}", n + 1, clsLoadType_Base.Lista(n).Desc, If(clsLoadType_Base.Lista(n).fri, "fri", "bunden")))
        Next
        sb.AppendLine()
        sb.AppendLine("Stångkrafter")
        For Each force As clsForce In clsForceFile_bas.List
            sb.AppendLine(String.Format("{0,3}  {1,-35} {2,-12} stång {3}", force.LoadType.Typ_base_1, force.Text, force.Riktn.text,
                                        String.Join(";", force.StangList.ConvertAll(Function(i) (i + 1).ToString))))
        Next
        sb.AppendLine()
        sb.AppendLine("Knutkrafter")
        For Each nf As clsNodeForce In clsNodeForceFile.List
            sb.AppendLine(String.Format("{0,3}  {1,-35} {2,-12} knut {3}", nf.LoadType.Typ_base_1, nf.Beskrivning(), nf.Riktn.text, nf.Knut.num + 1))
        Next
        sb.AppendLine()
        sb.AppendLine("Lastkombinationer")
        For i As Integer = 1 To clsLoadCombFile.list.Count
            Dim rad As String = String.Format("{0,3}  {1,-45}", i, clsLoadCombFile.list(i - 1).desc)
            Dim n As Integer = 0
            For Each f As Single In clsLoadCombFile.LoadFaktors(i)
                n += 1
                If clsLoadComb.NonZero(f) Then rad &= String.Format(" {0}:{1:0.00}", n, f)
            Next
            sb.AppendLine(rad)
        Next
        Return sb.ToString
    End Function

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBacka.Click
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
End Class
