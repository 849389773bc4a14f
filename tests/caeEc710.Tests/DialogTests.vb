Imports Xunit
Imports synolor
Imports System.Windows.Forms

Public Class DialogTests

    ''' <summary>Shows dlg as frmMain does and runs steg once it is up (steg closes it).</summary>
    Private Shared Sub Visa(ByVal dlg As Form, ByVal steg As Action)
        ' The timer is started from Shown rather than here, so steg first runs 300 ms after the
        ' dialog is on screen; it ticks on the UI thread while ShowDlgModal keeps the dialog up.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   steg()
                               End Sub
        AddHandler dlg.Shown, Sub() timer.Start()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        ' Disposed only after ShowDlgModal returns, because the tick handler stops the timer but
        ' does not release it.
        timer.Dispose()
    End Sub

    <Fact>
    Public Sub GeometriOchLasterAndrarBreddenOchGrundtrycket()
        Dim c As clsEc710 = CalcTests.NyModell()
        Dim d As New dlgGeometriLaster
        Dim bOk As Boolean
        Visa(d, Sub()
                    Assert.Equal("3,80", d.edtb.Text)
                    ' Setting Text alone raises no Validating; the new width and tass values are
                    ' checked by the ValidateChildren calls below and taken over by the OK click.
                    d.edtb.Text = "5"
                    ' A tass longer than 1.50 m is refused and keeps its box.
                    d.edtb_tass.Text = "2"
                    bOk = d.ValidateChildren()
                    ' 0 is accepted, so the second ValidateChildren passes and OK can end the
                    ' dialog with eNext.
                    d.edtb_tass.Text = "0"
                    d.ValidateChildren()
                    d.OKButton.PerformClick()
                End Sub)
        Assert.False(bOk)
        ' The typed 5 comes back formatted with two decimals and a decimal comma, as the starting
        ' 3,80 was.
        Assert.Equal("5,00", d.edtb.Text)
        Assert.Equal(enumDialogStatus.eNext, d.Status)
        ' frmMain: Modifierad recalculates the changed wall.
        Assert.True(c.CheckModifierad())
        Dim s As String = CalcTests.Rapport(enumReportType.eRPT_Rapport)
        Assert.Contains("Totalbredd...................................    5,00 m", s)
        Assert.DoesNotContain("846", s)
    End Sub

    <Fact>
    Public Sub AndradFaktorIGridetGerNyULSRad()
        Dim c As clsEc710 = CalcTests.NyModell()
        Dim d As New dlgLastKombinationer
        Visa(d, Sub()
                    ' Row 0 is Egentyngd a (eDeadweight, permanent), column 2 ULS Ba max.
                    d.GridEdit.CurrentRow = 0
                    d.GridEdit.CurrentCol = 2
                    ' The grid's starting factor for that cell is 1.35; it is replaced by 1.5,
                    ' which the Laster report then prints as the fifth number of the Egentyngd
                    ' jord row.
                    Assert.Equal(1.35!, d.GridEdit.Num, 3)
                    d.GridEdit.Num = 1.5
                    d.OKButton.PerformClick()
                End Sub)
        Assert.Equal(enumDialogStatus.eNext, d.Status)
        ' frmMain: Modifierad(True) recalculates, since the wall itself is unchanged.
        c.CheckModifierad(True)
        Dim s As String = CalcTests.Rapport(enumReportType.eRPT_Laster)
        Assert.Contains("Egentyngd jord            0       329      -625       0,9       1,5       1,0", s)
        Assert.DoesNotContain("ULS                   303     681", CalcTests.Rapport(enumReportType.eRPT_Grundtryck))
    End Sub

    <Fact>
    Public Sub GuidenNastaOchForegaende()
        CalcTests.NyModell()
        cyraDex.frm.BeginGuide()
        ' Try/Finally ends the guide even when an assertion fails, so tests run after this one do
        ' not get the guide's button texts.
        Try
            Dim d1 As New dlgGeometriLaster
            Visa(d1, Sub() d1.OKButton.PerformClick())
            ' In the guide the OK button reads Nästa; in the second dialog btnBacka gives
            ' ePrevious instead of eNext.
            Assert.Equal("&Nästa >", d1.OKButton.Text)
            Assert.Equal(enumDialogStatus.eNext, d1.Status)
            Dim d2 As New dlgLastKombinationer
            Visa(d2, Sub() d2.btnBacka.PerformClick())
            Assert.Equal(enumDialogStatus.ePrevious, d2.Status)
        Finally
            cyraDex.frm.EndGuide()
        End Try
    End Sub
End Class
