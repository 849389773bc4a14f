''' <summary>
''' Shows a read-only table of pile forces and lets the user copy them to the clipboard. When the
''' form is shown, SkrivTab fills gridResultat with two summary rows, then one row per pile in
''' clsPalFile.List. It then sizes the grid, form and OK button to fit the content. The clipboard
''' menu reads the same per-pile values from cyraDex.Construction as the grid does. OK only hides
''' the form.
''' </summary>
Public Class dlgMaxMinPalkrafter
    Dim m_Width As Short
    Dim m_Height As Short

    Private Sub dlgMaxMinPalkrafter_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        'set the tabel of results
        SkrivTab()
    End Sub

    Private Sub mnuPalkrafter2Excel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPalkrafter2Excel.Click

        'create string with data
        'with column labels
        Dim clipstr As String = "Påle" & vbTab & "Max" & vbTab & "Min" & Chr(13) & Chr(10)
        For i As Short = 0 To clsPalFile.List.Count - 1
            clipstr &= (i + 1).ToString("0") & vbTab & cyraDex.Construction(i).ToString("#") & vbTab & cyraDex.Construction.MinKraft(i).ToString("#") & Chr(13) & Chr(10)
        Next
        Clipboard.Clear()
        Clipboard.SetText(clipstr)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Hide()
    End Sub

#Region "Max min krafter"
    Public Sub SkrivTab()
        'tabell för summation av största och minsta lasteffekt
        'anpassa bredd och höjd efter innehåll
        Dim nrows, i As Short
        Dim rowHeaderText As String()
        ' The two extra rows at the top hold the summary values, so per-pile rows start at index
        ' 2.
        nrows = clsPalFile.List.Count + 2
        rowHeaderText = {"Max", "Min"}
        With gridResultat
            .TopLeftHeaderCell.Value = "Påle"

            .AllowUserToAddRows = False
            .RowCount = nrows
            .ColumnCount = 2

            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False

            .RowHeadersWidth = 60
            .Columns(0).Width = 80
            .Columns(1).Width = 80

            .Columns(0).HeaderCell.Value = rowHeaderText(0)
            .Columns(1).HeaderCell.Value = rowHeaderText(1)

            .Rows(0).HeaderCell.Value = rowHeaderText(0)
            .Rows(1).HeaderCell.Value = rowHeaderText(1)

            .ReadOnly = True
        End With

        'skriv resultat
        gridResultat.Item(0, 0).Value = cyraDex.Construction.MaxMaxKraft.ToString("#")
        gridResultat.Item(0, 1).Value = cyraDex.Construction.MinMaxKraft.ToString("#")
        gridResultat.Item(1, 0).Value = cyraDex.Construction.MaxMinKraft.ToString("#")
        gridResultat.Item(1, 1).Value = cyraDex.Construction.MinMinKraft.ToString("#")
        'kolumn 2,3 = kraft i pålarna för max MaxEffekt resp Max MinEffekt
        For i = 0 To clsPalFile.List.Count - 1
            With gridResultat
                .Rows(i + 2).HeaderCell.Value = (i + 1).ToString("0")
                .Item(0, i + 2).Value = cyraDex.Construction(i).ToString("#")
                .Item(1, i + 2).Value = cyraDex.Construction.MinKraft(i).ToString("#")
            End With
        Next

        'kolumner
        'gridresultat bredd
        m_Width = 0
        For i = 0 To gridResultat.ColumnCount - 1
            m_Width += gridResultat.Columns(i).Width
        Next i

        'rader
        'gridresultat höjd
        m_Height = 0
        'max 20 synliga rader
        Dim nsynligaRader As Short
        ' Caps the counted height at 20 rows, and the grid scrolls beyond that. With 5 piles there
        ' are 7 rows and a limit of 8, so all 7 count, giving 126 pixels. With 30 piles there are
        ' 32 rows, but only 20 count, giving 360 pixels.
        If clsPalFile.List.Count > 20 Then
            nsynligaRader = 20
        Else
            nsynligaRader = clsPalFile.List.Count + 3
        End If
        For i = 0 To gridResultat.RowCount - 1
            gridResultat.Rows(i).Height = 18
            If i < nsynligaRader Then m_Height += gridResultat.Rows(i).Height
        Next i

        'avstånd mellan tabell, knapp och kanter
        gridResultat.Height = m_Height + 30
        ' Two 80-pixel columns plus the 60-pixel row header plus 5 give a grid width of 225, so
        ' the form becomes 265.
        gridResultat.Width = m_Width + gridResultat.RowHeadersWidth + 5
        Me.Width = gridResultat.Width + 40
        OKButton.Left = Me.Width - OKButton.Width - 30
        ' The form height is set before the button's top, because the button is placed 50 pixels
        ' above the form's bottom edge.
        Me.Height = gridResultat.Top + gridResultat.Height + OKButton.Height + 60
        OKButton.Top = Me.Height - OKButton.Height - 50

    End Sub
#End Region
End Class
