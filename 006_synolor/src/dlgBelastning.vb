''' <summary>
''' The loads of the beam as the statics takes them: each load case (bound or free) with its load
''' per span and its part loads, the program's loads, and each combination with its factors.
''' </summary>
Public Class dlgBelastning

    Private Sub dlgBelastning_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Dim beam As clsBeam = cyraDex.Construction
        Dim sb As New Text.StringBuilder
        sb.AppendLine("Laster")
        For i As Integer = 0 To beam.Lastfall.Count - 1
            Dim lf As clsBeam_bas.clsLastfall = beam.Lastfall(i)
            sb.AppendLine(String.Format("{0,3}  {1,-40} {2}", i + 1, lf.Namn, If(lf.Fri, "fri", "bunden")))
            If lf.q.Any(Function(q) q <> 0) Then
                sb.AppendLine("       q per fack, kN/m: " & String.Join("  ", lf.q.Select(Function(q) q.ToString("0.00"))))
            End If
            For Each fl As clsBeam_bas.clsFaltLast In lf.Laster
                sb.AppendLine("       fack " & (fl.Falt + 1) & ": " & fl.Text(clsNodeFile.List(fl.Falt).x))
            Next
        Next
        sb.AppendLine()
        sb.AppendLine("Lastkombinationer (last nr:faktor)")
        For iLkb As Integer = 1 To clsLoadCombFile.list.Count
            Dim rad As String = String.Format("{0,3}  {1,-40}", iLkb, clsLoadCombFile.list(iLkb - 1).desc)
            For iLf As Integer = 0 To beam.Lastfall.Count - 1
                Dim f As Single = beam.Faktor(iLkb, iLf)
                If clsLoadComb.NonZero(f) Then rad &= String.Format(" {0}:{1:0.00}", iLf + 1, f)
            Next
            sb.AppendLine(rad)
        Next
        txtBelastning.Text = sb.ToString()
        txtBelastning.Select(0, 0)
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        Me.Hide()
    End Sub
End Class
