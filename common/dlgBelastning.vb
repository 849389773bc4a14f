''' <summary>
''' The loads at a glance: the load cases (free or bound), for the beam (caeEc110) each with its load
''' per span and its part loads as the statics takes them, for the frame (caeEc120) the bar and node
''' loads, and the load combinations with their factors. Nästa and Föregående set Status for the
''' load guide.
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
        txtBelastning.Select(0, 0)
        OKButton.Select()
        ' Stays eBreak unless a button sets it, so closing the window reads as a break.
        m_Status = enumDialogStatus.eBreak
    End Sub

    ''' <summary>The lists, one line per load case, load and combination.</summary>
    Public Function BelastningText() As String
        Dim c As Object = cyraDex.Construction
        Dim bEgna As Boolean = dlgLastnrText.EgnaLastfall()
        Dim namn As List(Of String) = dlgLastnrText.LastNamn()
        Dim sb As New System.Text.StringBuilder
        sb.AppendLine("Laster")
        For n As Integer = 0 To namn.Count - 1
            sb.AppendLine(String.Format("{0,3}  {1,-40} {2}", n + 1, namn(n), If(dlgLastnrText.LastFri(n), "fri", "bunden")))
            If bEgna Then
                Dim lf As Object = c.Lastfall(n)
                Dim q() As Single = lf.q
                If q.Any(Function(v) v <> 0) Then
                    sb.AppendLine("       q per fack, kN/m: " & String.Join("  ", q.Select(Function(v) v.ToString("0.00"))))
                End If
                For Each fl As Object In lf.Laster
                    sb.AppendLine("       fack " & (fl.Falt + 1) & ": " & fl.Text(c.NodeList.List(fl.Falt).x))
                Next
            End If
        Next
        If Not bEgna Then
            sb.AppendLine()
            sb.AppendLine("Stångkrafter")
            For Each force As clsForce In clsForceFile_bas.List
                sb.AppendLine(String.Format("{0,3}  {1,-35} {2,-12} stång {3}", force.LoadType.Typ_base_1, force.Text, force.Riktn.text,
                                            clsForceFile.StangText(force)))
            Next
            sb.AppendLine()
            sb.AppendLine("Knutkrafter")
            For Each nf As Object In c.Frame.NodeForceFile.List
                sb.AppendLine(String.Format("{0,3}  {1,-35} {2,-12} knut {3}", nf.LoadType.Typ_base_1, nf.Beskrivning(), nf.Riktn.text, nf.Knut.num + 1))
            Next
        End If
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
