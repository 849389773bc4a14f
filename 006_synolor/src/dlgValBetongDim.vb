''' <summary>
''' Lets the user pick bars and serviceability (SLS) and ultimate (ULS) load combinations, then
''' writes section forces for them to transfer.xml and starts synolorEc210.exe on that file. Load
''' fills both combination lists from clsLoadCombFile.Desc, and Shown fills the bar list. OK drives
''' clsTransferSectionForces in order: StartWrite, then one force block per selected bar ended by
''' SectionForcesToXml, then CreateResultNodeLineXml and EndWrite, which saves.
''' </summary>
Public Class dlgValBetongDim

    Private Sub dlgValBetongDim_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'Stang-lista-dim
        listStanger.Items.Clear()
        For i As Short = 0 To cyraDex.Construction.NodeList.NoOfElement - 1
            ' The list position equals the zero-based bar index that OKButton_Click passes to
            ' tr.Stang; only the label is one-based, so bar 0 shows as "Stang 1".
            listStanger.Items.Insert(i, "Stang " + (i + 1).ToString)
        Next
    End Sub

    'this is a new settings since synolorEc217
    Private Sub dlgValBetongDim_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        listSLS.Items.Clear()
        listSLS.Items.AddRange(clsLoadCombFile.Desc.ToArray)
        listULS.Items.Clear()
        listULS.Items.AddRange(clsLoadCombFile.Desc.ToArray)
        OKButton.Text = cyraDex.frm.OKButtonCaptionNasta()
    End Sub

    'Body of Ok-button/ActiveControl

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim i As Integer
        Dim sProcessInfo As String = ""

        Dim sPath As String = cyraDex.Info.Path
        ' With no project path the file is written relative to the current working directory.
        If sPath = Nothing Then
            sPath = "transfer.xml"
        Else
            sPath = IO.Path.Combine(sPath, "transfer.xml")
        End If

        'Write transfer.xml-file 
        Dim tr As New clsTransferSectionForces()
        tr.TvrTyp = cyraDex.Construction.Section.Typ
        tr.h = cyraDex.Construction.Section.h.num
        tr.bw = cyraDex.Construction.Section.bw.num
        tr.StartWrite()

        Dim select_one_lkb As Integer
        For stang As Short = 0 To listStanger.Items.Count - 1
            If listStanger.GetSelected(stang) = True Then

                tr.Stang = stang
                tr.UpplagLeft = clsNodeFile.List(stang).Upplag
                ' Bar stang runs from node stang to node stang+1, so the node list needs one more
                ' entry than there are bars.
                tr.UpplagRight = clsNodeFile.List(stang + 1).Upplag

                ' Passes 1 only for the first selected combination of each group and 0 for later
                ' ones, so selecting combinations 2 and 5 calls with 1, then 0.
                select_one_lkb = 1
                For lkb As Short = 0 To listSLS.Items.Count - 1
                    If listSLS.GetSelected(lkb) = True Then
                        tr.ServiceCrackWidthLkb = lkb
                        tr.MakeMmaxMminServiceCrackWidthSectionForces(select_one_lkb)
                        select_one_lkb = 0
                    End If
                Next

                select_one_lkb = 1
                For lkb As Short = 0 To listULS.Items.Count - 1
                    If listULS.GetSelected(lkb) = True Then
                        tr.UltimateLkb = lkb
                        tr.MakeMmaxMminUltimateSectionForces(select_one_lkb)
                        tr.MakeVmaxVminUltimateSectionForces(select_one_lkb)
                        select_one_lkb = 0
                    End If
                Next
                tr.SectionForcesToXml()
            End If
        Next
        tr.CreateResultNodeLineXml()
        tr.EndWrite(sPath)   'metoden sparar
        tr = Nothing


        ' Hiding first keeps the dialog off screen while the external program runs.
        Hide() ' Dialogen stängs i och med att OKButtonClick är i gång

        Dim sExe As String = "synolorEc210.exe"
        ' Both the program path and the xml path are quoted so paths containing spaces reach the
        ' program intact.
        sProcessInfo = """" & Application.StartupPath & "\" & sExe & """ """ & sPath & """"
        Try
            ' Wait is False, so Shell returns at once with the process id and does not block on
            ' the program.
            i = Shell(sProcessInfo, vbNormalFocus, False)
        Catch ex As IO.FileNotFoundException
            MsgBox("Kunde inte öppna synolorEc210.exe", vbCritical)
        End Try


    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles betongCancelButton.Click
        Hide()
    End Sub

End Class
