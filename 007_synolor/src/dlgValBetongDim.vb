''' <summary>
''' A dialog in which the user picks bars and SLS and ULS load combinations. It writes the section
''' forces for those choices to transfer.xml and then starts an external program on that file. Shown
''' fills the bar list with one entry per bar, and Load fills both combination lists. OK opens the
''' writer with StartWrite, writes data for each selected bar, closes it with EndWrite, hides the
''' dialog and starts the program. Cancel only hides the dialog.
''' </summary>
Public Class dlgValBetongDim

    Private Sub dlgValBetongDim_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim iStang As Int16
        listStanger.Items.Clear()

        ' With an Antal of 3, the entries are Stang 1 to Stang 3 at indices 0 to 2, so a list
        ' index can be passed straight to GetStang in OKButton_Click.
        For iStang = 0 To basCyraDex.cyraDex.Construction.StangFile.Antal - 1
            listStanger.Items.Insert(iStang, "Stang " & (iStang + 1).ToString)
        Next
    End Sub

    Private Sub dlgValBetongDim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both lists are filled from the same Desc list, so a selected index iLkb refers to the
        ' same combination position in either list.
        listSLS.Items.AddRange(clsLoadCombFile.Desc.ToArray)
        listULS.Items.AddRange(clsLoadCombFile.Desc.ToArray)

        OKButton.Text = basCyraDex.cyraDex.frm.OKButtonCaptionNasta
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Dim cmd As String = ""
        Dim RetVal As Int16
        Dim oSectionTypeSection As clsSectionTypeSection

        Dim ErrMess As String
        Dim ec01x As String


        Dim oTransferSectionForces As New clsTransferSectionForces
        Dim bFirst As Integer

        oTransferSectionForces.StartWrite()

        ErrMess = ""

        For iStang As Int16 = 0 To listStanger.Items.Count - 1
            'iStang är omväxlande markerade index och faktiska stängelement.
            If listStanger.GetSelected(iStang) Then
                Dim oStang As clsStang
                Dim eSectionType As enumSectionType

                oTransferSectionForces.Stang = iStang


                oStang = basCyraDex.cyraDex.Construction.StangFile.GetStang(iStang)
                Try
                    ' If this lookup throws ArgumentOutOfRangeException, the bar is recorded in
                    ' ErrMess and skipped, so no forces are written for it.
                    oSectionTypeSection = basCyraDex.cyraDex.Construction.Sections.Items(clsStangTyp.Instance.GetSectionTypeKey(oStang.eStangTypKey))
                    eSectionType = oSectionTypeSection.SectionType
                    If eSectionType = enumSectionType.ematt Then
                        oTransferSectionForces.TvrTyp = oSectionTypeSection.Section.Typ
                        oTransferSectionForces.h = oSectionTypeSection.Section.h.num
                        oTransferSectionForces.bw = oSectionTypeSection.Section.bw.num

                    End If

                Catch ex As System.ArgumentOutOfRangeException
                    ErrMess = ErrMess & "Kunde inte hitta Stången med id " & oStang.ID & vbCrLf
                    Continue For
                End Try


                ' bFirst is 1 only for the first selected SLS combination of each bar. The extra
                ' parentheses pass a copy, so the called method cannot change bFirst.
                bFirst = 1
                For iLkb As Int16 = 0 To listSLS.Items.Count - 1
                    If listSLS.GetSelected(iLkb) Then
                        oTransferSectionForces.ServiceCrackWidthLkb = iLkb
                        oTransferSectionForces.MakeMmaxMminServiceCrackWidthSectionForces((bFirst))
                        bFirst = False
                    End If
                Next

                ' The flag is reset so the ULS pass has its own first combination, separate from
                ' the SLS pass.
                bFirst = 1
                For iLkb As Int16 = 0 To listULS.Items.Count - 1
                    If listULS.GetSelected(iLkb) Then
                        oTransferSectionForces.UltimateLkb = iLkb
                        oTransferSectionForces.MakeMmaxMminUltimateSectionForces((bFirst))
                        oTransferSectionForces.MakeVmaxVminUltimateSectionForces((bFirst))
                        bFirst = False
                    End If
                Next
                ' Runs once per bar, after all of that bar's selected combinations have been
                ' added.
                oTransferSectionForces.SectionForcesToXml()

            End If
        Next

        ' Errors are collected and shown once, after every bar has been handled, and the file is
        ' still written.
        If ErrMess <> "" Then
            MsgBox(ErrMess, MsgBoxStyle.Critical)
        End If

        ec01x = basCyraDex.cyraDex.Info.Path & "transfer.xml"

        ' The result node is added before EndWrite writes everything to the path in ec01x.
        oTransferSectionForces.CreateResultNodeLineXml()
        oTransferSectionForces.EndWrite(ec01x)
        oTransferSectionForces = Nothing


        Me.Hide()

        Dim sApp As String
        sApp = "caeEc210.exe"
        cmd = "C:\Program Files (x86)\Northwind Engineering\CAEBroprogram Ec\" & sApp & " transfer.xml test.xml C"
        Try
            ' Shell starts the program with a normal, focused window. If starting it throws, the
            ' message below is shown instead.
            RetVal = Shell(cmd, 1)
        Catch ex As Exception
            MsgBox("Kunde inte starta programmet " & sApp, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelBtn.Click
        ' Cancel hides the dialog without writing any transfer file.
        Me.Hide()
    End Sub

End Class
