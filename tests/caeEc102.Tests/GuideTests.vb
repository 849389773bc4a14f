Imports Xunit
Imports synolor
Imports System.Windows.Forms

Public Class GuideTests

    ''' <summary>Shows dlg as the guide does and presses its Nästa button once it is up.</summary>
    Private Shared Sub VisaOchNasta(ByVal dlg As Form, ByVal knapp As Button)
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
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
End Class
