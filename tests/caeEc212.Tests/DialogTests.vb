Imports Xunit
Imports synolor

Public Class DialogTests
    Private Shared Function HighBeam() As clsHighBeam
        clsfrm.bWindowsform = False
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        Return cyraDex.Construction.HighBeamFileInfo.CurrentHighBeam
    End Function
    ''' <summary>Shows dlg modally; steps runs after the dialog's own Shown and must close it.</summary>
    Private Shared Sub Visa(dlg As Windows.Forms.Form, steps As Action)
        ' The handler is added after construction, so Visa's steps run once the dialog is already
        ' on screen; ShowDialog blocks until they close it, and the tests therefore copy control
        ' states into locals inside the lambda and assert on them afterwards.
        AddHandler dlg.Shown, Sub() steps()
        dlg.ShowDialog()
    End Sub
    Private Shared Sub Klicka(c As Windows.Forms.Control)
        ' OnClick is protected, so reflection calls it to raise Click as a user click would, for
        ' controls such as check boxes that have no PerformClick.
        c.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub GeometriCapsL1AndHandsAChangedL1OnAtStang()
        Dim hb As clsHighBeam = HighBeam()
        Dim dlg As New dlgGeometri With {.geometry = hb.Geometry}
        Dim bEnabled, bCancel As Boolean, sL1 As String = Nothing
        Visa(dlg, Sub()
                      bEnabled = dlg.edtL1.Enabled
                      sL1 = dlg.edtL1.Text
                      ' The box shows L1 in mm ("4000" is l1 = 4 m); 7001 is refused, so
                      ' ValidateChildren returns False and bCancel becomes True.
                      dlg.edtL1.Text = "7001"
                      bCancel = Not dlg.ValidateChildren()
                      ' A valid 2000 is validated before OK, which then stores 2 in Geometry.l1
                      ' and marks the construction modified.
                      dlg.edtL1.Text = "2000"
                      dlg.ValidateChildren()
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.True(bEnabled)
        Assert.Equal("4000", sL1)
        Assert.True(bCancel)
        Assert.Equal(2!, hb.Geometry.l1.num)
        Assert.True(cyraDex.Construction.CheckModifierad())
        ' A node outside the span disables L1 until h or L moves it back to the middle.
        hb.Geometry.l1.num = 0
        ' With l1 = 0, GetCCCMiddle(0) is False, and ModifieradGeometri puts l1 back at 4 m.
        Assert.False(hb.GetCCCMiddle(0))
        hb.ModifieradGeometri()
        Assert.Equal(4!, hb.Geometry.l1.num)
    End Sub

    <Fact>
    Public Sub CCCNodStoresBeraknasAtStangAndCCTAtOnce()
        Dim hb As clsHighBeam = HighBeam()
        ' The dialogs read their node from a shared field, so it is set before each dialog is
        ' constructed.
        dlgCCCNod.node = hb.CCC
        Dim ccc As New dlgCCCNod
        Dim bFore, bEfter, bCalcaEfterKlick As Boolean
        Visa(ccc, Sub()
                      bFore = ccc.edta3.Enabled
                      ' Clicking the calculate box enables edta3 and writes True to CCC.Calca at
                      ' once; after OK, Calca is False.
                      Klicka(ccc.chka2a3Cal)
                      bEfter = ccc.edta3.Enabled
                      bCalcaEfterKlick = hb.CCC.Calca.Value
                      ccc.OKButton.PerformClick()
                  End Sub)
        Assert.False(bFore)
        Assert.True(bEfter)
        Assert.True(bCalcaEfterKlick)
        Assert.False(hb.CCC.Calca.Value)

        dlgCCTNod.node = hb.CCT
        Dim cct As New dlgCCTNod
        Dim sA2 As String = Nothing
        Visa(cct, Sub()
                      ' For the CCT node the click writes Calca straight away, and Close without
                      ' OK leaves it False.
                      Klicka(cct.chkCal)
                      bCalcaEfterKlick = hb.CCT.Calca.Value
                      sA2 = cct.edta2.Text
                      cct.Close()
                  End Sub)
        Assert.False(bCalcaEfterKlick)
        Assert.Equal("300", sA2)
    End Sub

    <Fact>
    Public Sub LastIsKeptWhenReopened()
        Dim hb As clsHighBeam = HighBeam()
        dlgLast.node = hb.CCC
        Dim dlg As New dlgLast
        Visa(dlg, Sub()
                      ' The box gets the text that NodeForce.Validate returns for "125,5".
                      dlg.edtLast.Text = hb.CCC.NodeForce.Validate("125,5", False)
                      dlg.OKButton.PerformClick()
                  End Sub)
        Dim sText As String = Nothing
        ' A fresh dlgLast fills its box from the shared node, so "125,5" reappears.
        dlg = New dlgLast
        Visa(dlg, Sub()
                      sText = dlg.edtLast.Text
                      dlg.Close()
                  End Sub)
        Assert.Equal("125,5", sText)
    End Sub
End Class
