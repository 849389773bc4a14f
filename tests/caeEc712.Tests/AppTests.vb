Imports Xunit
Imports synolor

' The framework keeps its state in cyraDex and in shared members of clsfrm, so the tests of this
' program run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class AppTests
    ' The registry key that My.Application.Info.AssemblyName names in the test host.
    Private Shared ReadOnly AppName As String = If(Reflection.Assembly.GetEntryAssembly(), GetType(clsRecentFiles).Assembly).GetName().Name

    <Fact>
    Public Sub RecentFilesLastFirstWithoutDuplicatesAtMostMaxAntal()
        ' DeleteSetting throws when the key does not exist, so the first delete is wrapped in Try,
        ' starting from an empty list whatever earlier runs left.
        Try : DeleteSetting(AppName, "RecentFiles") : Catch : End Try
        Dim r As New clsRecentFiles
        ' A.XML repeats a.xml in other letter case; the test expects it to replace the old entry
        ' and come first, newest first, leaving three entries.
        For Each s As String In {"a.xml", "b.xml", "c.xml", "A.XML"}
            r.AddToList(s)
        Next
        Assert.Equal({"A.XML", "c.xml", "b.xml"}, r.GetList())
        ' Seven more names push the list past MaxAntal; the count stops at MaxAntal and the
        ' newest, f7.xml, comes first.
        For i As Integer = 1 To 7
            r.AddToList("f" & i & ".xml")
        Next
        Assert.Equal(clsRecentFiles.MaxAntal, r.GetList().Count)
        Assert.Equal("f7.xml", r.GetList()(0))
        DeleteSetting(AppName, "RecentFiles")
    End Sub

    <Fact>
    Public Sub LicenceCheckRefusesWithoutLicence()
        cyraDex = New clscaeApp
        Assert.Equal(enumLicensStatus.eLicenseNotForThisApplication, CType(cyraDex.Licens.CheckThisApplicationsLicense(), enumLicensStatus))
        ' The licence dialog's caption tells that status, not a valid licence (hidden, never closed: closing ends the program).
        Dim d As New dlgLicens()
        d.Show()
        ' DoEvents lets the shown dialog process its pending messages, so its caption is set
        ' before it is hidden and read.
        Windows.Forms.Application.DoEvents()
        d.Hide()
        Assert.Equal("Licens: Licens för detta program saknas", d.Text)
    End Sub

    <Fact>
    Public Sub SaveThenOpenHandsTheFileToTheModel()
        Dim path As String = IO.Path.GetTempFileName()
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        cyraDex.Construction.Geometri.lx.num = 3.3!
        ' Settles the model on lx 3.3 before it is saved.
        cyraDex.Construction.CheckModifierad(False)
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        ' lx is moved to 1.0 and recalculated, so that after reading the file the model differs
        ' from its last calculation.
        cyraDex.Construction.Geometri.lx.num = 1.0!
        cyraDex.Construction.CheckModifierad(False)
        cyraDex.GetInputDataStd(path)
        Assert.Equal(3.3!, cyraDex.Construction.Geometri.lx.num)
        ' The form's Modifierad then recalculates with the values read.
        Assert.True(cyraDex.Construction.CheckModifierad(False))
        ' Reading also records the file as the current one in Info.
        Assert.Equal(path, cyraDex.Info.FilePath)
        IO.File.Delete(path)
    End Sub

    ''' <summary>
    ''' A dialog that ends itself: every Shown counts up Antal, sets the buttons through
    ''' SetOkAndBackaButton and starts a 100 ms timer whose tick sets eNext and hides the form.
    ''' </summary>
    Private Class dlgTest
        Inherits Windows.Forms.Form
        Public Antal As Integer
        Public Status As enumDialogStatus
        Public OK As New Windows.Forms.Button, Backa As New Windows.Forms.Button
        Private WithEvents Timer As New Windows.Forms.Timer With {.Interval = 100}
        Private Sub dlgTest_Shown(sender As Object, e As EventArgs) Handles Me.Shown
            Antal += 1
            cyraDex.frm.SetOkAndBackaButton(OK, Backa, Nothing)
            ' eBreak is set first, so a Status of eNext after ShowDlgModal shows that the tick
            ' ran.
            Status = enumDialogStatus.eBreak
            Timer.Start()
        End Sub
        Private Sub Timer_Tick(sender As Object, e As EventArgs) Handles Timer.Tick
            Timer.Stop()
            Status = enumDialogStatus.eNext
            ' Hide rather than Close, so the same instance can be shown a second time.
            Hide()
        End Sub
    End Class

    <Fact>
    Public Sub ShowDlgModalRunsShownOnEveryShowAndKeepsStatus()
        cyraDex = New clscaeApp
        Dim dlg As New dlgTest
        cyraDex.frm.BeginGuide()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        ' Inside the guide the OK button gets the Nästa caption and Backa is visible; after
        ' EndGuide the same form gets OK and a hidden Backa.
        Assert.Equal("&Nästa >", dlg.OK.Text)
        Assert.True(dlg.Backa.Visible)
        cyraDex.frm.EndGuide()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        ' Antal 2 shows that Shown is raised again when the same instance is shown the second
        ' time.
        Assert.Equal(2, dlg.Antal)
        Assert.Equal(enumDialogStatus.eNext, dlg.Status)
        Assert.Equal("OK", dlg.OK.Text)
        Assert.False(dlg.Backa.Visible)
    End Sub
End Class
