''' <summary>
''' When OK is clicked, builds a section-force export next to the current file with a "_Forces.csv"
''' suffix. A header from the first force entry and the cross-section properties are set once. Each
''' element's results are then added in order, and the file is written and the dialog hidden.
''' </summary>
Public Class dlgSnittkrafter_skv

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click

        Dim ForceText As String = ""
        Dim FilePath As String = cyraDex.Info.FilePathNoExtension & "_Forces.csv"
        Dim SectionForces As New clsSectionForcesSKV
        With clsForceFile_bas.List(0)
            ForceText = "P=" & .Vanster.num.ToString("0.##")
            ForceText = ForceText & "x(1)=" & .Start.num.ToString("0.##")
        End With

        SectionForces.FilePathSKV = FilePath
        SectionForces.InitSKV(ForceText)
        SectionForces.TvrTyp = cyraDex.Construction.Section.Typ
        SectionForces.h = cyraDex.Construction.Section.h.num
        SectionForces.bw = cyraDex.Construction.Section.bw.num

        ' Element Stang runs from node Stang to node Stang+1, so the node list needs one more
        ' entry than there are elements.
        For Stang As Short = 0 To cyraDex.Construction.NodeList.NoOfElement - 1
            SectionForces.Stang = Stang
            SectionForces.UpplagLeft = clsNodeFile.List(Stang).Upplag
            SectionForces.UpplagRight = clsNodeFile.List(Stang + 1).Upplag
            SectionForces.UltimateLkb = 0
            SectionForces.MakeMmaxMminUltimateSectionForces(1)
            SectionForces.SectionForcesToSKV()
        Next
        ' Written once, after the loop has added every element.
        SectionForces.WriteToFileSKV()
        Me.Hide()

    End Sub

End Class
