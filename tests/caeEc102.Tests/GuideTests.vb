Imports Xunit
Imports synolor
Imports System.Windows.Forms

Public Class GuideTests

    ''' <summary>Shows dlg as the guide does and, once it is up, runs steg and presses its Nästa button.</summary>
    Private Shared Sub VisaOchNasta(ByVal dlg As Form, ByVal knapp As Button, Optional ByVal steg As Action = Nothing)
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   If steg IsNot Nothing Then steg()
                                   knapp.PerformClick()
                               End Sub
        AddHandler dlg.Shown, Sub() timer.Start()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        timer.Dispose()
    End Sub

    <Fact>
    Public Sub GuidensTreStegBeharOchLamnarIndata()
        Dim c As clsEc102 = CalcTests.NyModell("Egentyngd_b", 1, 2, 100)
        cyraDex.frm.BeginGuide()
        Try
            Dim d1 As New dlgLagerMatt
            VisaOchNasta(d1, d1.OKButton)
            Assert.Equal(enumDialogStatus.eNext, d1.Status)
            Assert.Equal("&Nästa >", d1.OKButton.Text)

            ' The load effect grid is written back into Snittkrafter on Nästa.
            Dim d2 As New dlgLasteffekt
            VisaOchNasta(d2, d2.OKButton)
            Assert.Equal(enumDialogStatus.eNext, d2.Status)
            With c.Lasteffekt.Snittkrafter
                Assert.Equal(1S, .Antal)
                .Current = 0
                Assert.Equal({"Egentyngd_b", "Perm"}, {.LastText, .EnvelopText})
                Assert.Equal({17.2!, 1, 2, 100}, {.PlusHojd, .Px, .Py, .Pz})
            End With

            ' So are the combination factors.
            Dim d3 As New dlgLastKombinationer
            VisaOchNasta(d3, d3.OKButton)
            Assert.Equal(enumDialogStatus.eNext, d3.Status)
            c.Lasteffekt.LastKomb.Comb.Current = 0
            Assert.Equal(1.35!, c.Lasteffekt.LastKomb.Comb.Last_Faktor_ULS_Ba_Max)
        Finally
            cyraDex.frm.EndGuide()
        End Try
        c.Modifierad()
        Assert.Equal(135, CalcTests.Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz)(4))
    End Sub

    ''' <summary>
    ''' Indata > Lasteffekt and Indata > Lastkombinationer by hand, no file read: after each dialog
    ''' frmMain recalculates and enables the reports (Modifierad, EnableMenus) as the guide does.
    ''' </summary>
    <Fact>
    Public Sub MenynGerGuidensResultatUtanFil()
        cyraDex = New clscaeApp
        Dim c As clsEc102 = cyraDex.Construction
        Dim d1 As New dlgLasteffekt
        VisaOchNasta(d1, d1.OKButton, Sub()
                                          For i As Integer = 0 To 8
                                              d1.GridEdit.Rows(0).Cells(i).Value = {"Egentyngd_a", "Perm", "17,2", "0", "0", "0", "0", "100", "0"}(i)
                                          Next
                                      End Sub)
        Assert.Equal({"Modifierad", "EnableMenus"}, Anrop(GetType(frmMain), "mnuIndata_Lasteffekt_Click").SkipWhile(Function(n) n <> "ShowDlgModal").Skip(1))
        c.Modifierad()
        Assert.Equal(135, CalcTests.Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz)(4))

        ' ULS Ba max of Egentyngd a 1,35 -> 1,50.
        Dim d2 As New dlgLastKombinationer
        VisaOchNasta(d2, d2.OKButton, Sub() d2.GridEdit.Rows(0).Cells(2).Value = "1,5")
        Assert.Equal({"Modifierad", "EnableMenus"}, Anrop(GetType(frmMain), "mnuIndata_Lastkombinationer_Click").SkipWhile(Function(n) n <> "ShowDlgModal").Skip(1))
        c.Modifierad()
        Assert.Equal(150, CalcTests.Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz)(4))
    End Sub
End Class
