Imports System.Windows.Forms
Imports Xunit
Imports synolor

''' <summary>The launcher's jobs, through its own forms and classes.</summary>
Public Class LauncherTests
    ' The suite's bin/, which the build fills with the programs and the stand-ins.
    Private Shared ReadOnly Bin As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "bin"))

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts with a fresh clsCyraDex in
    ''' the shared module field.
    ''' </summary>
    Public Sub New()
        basCyraDex.cyraDex = New clsCyraDex()
        clsfrm.bWindowsform = False
    End Sub

    ''' <summary>Raises a control's event the way Windows Forms does, through its protected On-method.</summary>
    Private Shared Sub Utlos(ctrl As Object, metod As String, e As EventArgs)
        ' GetMethod finds the protected method by its name; a misspelt name yields Nothing, and
        ' the Invoke call then fails with a NullReferenceException.
        ctrl.GetType().GetMethod(metod, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(ctrl, {e})
    End Sub

    ''' <summary>Types a text into a box and leaves it (its Validating runs).</summary>
    Private Shared Sub Mata(box As Control, text As String)
        box.Text = text
        Utlos(box, "OnValidating", New System.ComponentModel.CancelEventArgs())
    End Sub

    Private Shared Function Texter(lista As ListView) As List(Of String)
        Return (From it As ListViewItem In lista.Items Select it.Text).ToList()
    End Function

    <Fact>
    Public Sub ProgramList_FiltersOnEurocode()
        Using f As New frmMain()
            f.Show()
            f.ComboBox1.SelectedItem = "ec7 Grundläggning"
            ' The ec7 filter leaves exactly these five programs, in this order.
            Assert.Equal({"caeEc701 Rymdpålgrupp", "caeEc702 Rymdpålgrupp lastkombinering", "caeEc710 Vinkelstödmur", "caeEc711 Vinge", "caeEc712 Plattgrundläggning"}, Texter(f.ListView1))
            f.ComboBox1.SelectedItem = "Alla program"
            Assert.Equal(f.ProgramList.list.Count, f.ListView1.Items.Count)
            f.ComboBox1.SelectedItem = "ec7 Grundläggning"
            ' These are the last choices before Close, so the settings checked below must hold
            ' them and not the earlier ones.
            f.chkVisa_alla_programen.Checked = False
            f.Close()
        End Using
        ' Both choices are saved on close and read back at the next start.
        synolor.My.MySettings.Default.Reload()
        Assert.Equal(8, synolor.My.MySettings.Default.Alternativ)
        Assert.False(synolor.My.MySettings.Default.Visa_alla_programen)
        Using f As New frmMain()
            f.Show()
            Assert.Equal(5, f.ListView1.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Toolbar_StartsProgramAndCountsIt()
        Dim exe As String = IO.Path.Combine(Application.StartupPath, "caeEc101.exe")
        ' A shell script with nothing but its interpreter line, so it exits as soon as it starts.
        IO.File.WriteAllText(exe, "#!/bin/sh" & vbLf)
        Process.Start("chmod", "+x """ & exe & """").WaitForExit()
        Using f As New frmMain()
            f.Show()
            f.chkVisa_alla_programen.Checked = False
            ' With the box unchecked the toolbar has no caeEc101 button; checking it adds the
            ' button that the click below needs.
            Assert.Null(f.ToolStrip1.Items("caeEc101"))
            f.chkVisa_alla_programen.Checked = True
            ' The run count is the second ";"-separated field of the caeEc101 entry, so an entry
            ' whose text after the first semicolon is "3" gives 3.
            Dim antal = Function() CInt((From s As String In synolor.My.MySettings.Default.RecentPrograms Where s.StartsWith("caeEc101 ")).First().Split(";"c)(1))
            Dim fore As Integer = antal()
            Utlos(f.ToolStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(f.ToolStrip1.Items("caeEc101")))
            Assert.Equal(fore + 1, antal())
            ' The real caeEc230 of bin/ with its .exe.config there. The test host's StartupPath is the
            ' test platform's folder, so the button names the program by its way from there to bin/.
            Dim knapp As ToolStripItem = f.ToolStrip1.Items("caeEc230")
            knapp.Name = New Uri(Application.StartupPath & "/").MakeRelativeUri(New Uri(IO.Path.Combine(Bin, "caeEc230"))).ToString()
            Utlos(f.ToolStrip1, "OnItemClicked", New ToolStripItemClickedEventArgs(knapp))
            Threading.Thread.Sleep(5000)
            ' pgrep -f matches whole command lines, so it finds the process started from the path
            ' built from the button's name; its first output line is that process id, or Nothing
            ' when none runs.
            Dim pgrep As Process = Process.Start(New ProcessStartInfo("pgrep", "-f " & IO.Path.Combine(Application.StartupPath, knapp.Name & ".exe")) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim id As String = pgrep.StandardOutput.ReadLine()
            Assert.NotNull(id)
            ' Ends the program the click started so it does not outlive the test.
            Process.GetProcessById(CInt(id)).Kill()
        End Using
    End Sub

    <Fact>
    Public Sub SnowBarrier_GivesDriftLengthAndShapeFactor()
        Using d As New dlgSnowBarrier()
            d.Show()
            Assert.Equal("5,0", d.lblls.Text)
            Assert.Equal("2,00", d.lblmy2.Text)
            ' Text that is not a number is refused: the box returns to "2,0" and the shape factor
            ' stays 2,00.
            Mata(d.edth, "abc")
            Assert.Equal("2,0", d.edth.Text)
            Assert.Equal("2,00", d.lblmy2.Text)
            Mata(d.edth, "0,5")
            Assert.Equal("0,80", d.lblmy2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SnowPockets_SplitsDriftIntoSlidingAndWind()
        Using d As New dlgSnowPockets()
            d.Show()
            Mata(d.alpha, "30")
            ' The shape factor 3,60 is the sum of its sliding and wind parts, 1,60 + 2,00.
            Assert.Equal({"5,00", "1,60", "2,00", "3,60", "0,80"}, {d.lblls.Text, d.lblmys.Text, d.lblmyw.Text, d.lblmy2.Text, d.lblmy1.Text})
        End Using
    End Sub

    <Fact>
    Public Sub SnowMultipleAndDuopitchRoofs()
        Using d As New dlgSnowMultipleTak()
            d.Show()
            Mata(d.alpha1, "20")
            Mata(d.alpha2, "30")
            Assert.Equal("1,47", d.lblmy2.Text)
        End Using
        Using d As New dlgFormFactorSadeltack()
            d.Show()
            Mata(d.alpha1, "45")
            Assert.Equal("0,40", d.lblmy1Result.Text)
            Assert.Equal("0,60", d.lblmy4Result.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WindLoad_PeakPressureAndZoneCoefficients()
        Using d As New dlgWindLoad()
            d.Show()
            Assert.Equal("0,78", d.lblqp.Text)
            ' Another wind load and terrain type change the peak pressure from 0,78 to 1,07.
            d.cmbWindLoads.SelectedIndex = 3
            d.cmbTerrainType.SelectedIndex = 0
            Assert.Equal("1,07", d.lblqp.Text)
        End Using
        Using d As New dlgWindSecondDlg()
            d.Show()
            Mata(d.edtd, "10")
            Assert.Equal({"-1,20", "-0,80", "-0,50", "0,80", "-0,50"}, {d.lblCpe1A.Text, d.lblCpe1B.Text, d.lblCpe1C.Text, d.lblCpe1D.Text, d.lblCpe1E.Text})
        End Using
    End Sub

    <Fact>
    Public Sub LicenceLookups_EachGetsTheRefusalAtOnce()
        ' The stand-in from bin/ refuses every customer number: each of five lookups in a row gets
        ' its refusal (the message box without a caption of its own), none a time-out.
        Dim adress As String = GetSetting("GarraLor", "Info", "LicensServer", "")
        ' The port is 20000 plus the process id mod 10000, so it lies in 20000 to 29999; id 4321
        ' gives 24321, and runs whose ids differ in their last four digits get different ports.
        Dim server As Process = Process.Start(New ProcessStartInfo("mono", """" & IO.Path.Combine(Bin, "LicensServer.exe") & """ http://localhost:" & (20000 + Process.GetCurrentProcess().Id Mod 10000) & "/php/") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the server writes its first line, so no lookup starts before that.
        server.StandardOutput.ReadLine()
        Dim rutor As New List(Of String)
        Dim klocka As Stopwatch = Stopwatch.StartNew()
        ' A Windows Forms timer ticks through the message loop, which a modal message box keeps
        ' running, so each box is closed while a lookup waits on it.
        Using t As New Timer With {.Interval = 100, .Enabled = True}
            ' Closes each message box the lookups show, keeping its caption.
            AddHandler t.Tick, Sub()
                                   ' ToList copies the open forms first, because closing one
                                   ' changes Application.OpenForms during the loop.
                                   For Each ruta As Form In Application.OpenForms.Cast(Of Form).Where(Function(r) r.Modal).ToList()
                                       rutor.Add(ruta.Text)
                                       ruta.Close()
                                   Next
                               End Sub
            Dim lista As New clsLicensLista()
            Try
                For i As Integer = 1 To 5
                    ' Every lookup must return False and none may stay waiting for a user.
                    Assert.False(lista.GetLicensInfo("123456789", New clsLicensInfo()))
                Next
            Finally
                server.Kill()
                ' Puts back the LicensServer setting read at the start, or deletes it if there was
                ' none.
                If adress = "" Then DeleteSetting("GarraLor", "Info", "LicensServer") Else SaveSetting("GarraLor", "Info", "LicensServer", adress)
            End Try
        End Using
        Assert.Equal(Enumerable.Repeat("cyraDex", 5), rutor)
        ' All five lookups together must finish within 30 seconds.
        Assert.InRange(klocka.Elapsed.TotalSeconds, 0, 30)
    End Sub

    <Fact>
    Public Sub LicenceUpdate_RegistersProgramsButExpiredStaysExpired()
        Dim lista As New clsLicensLista()
        Dim info As clsLicensInfo = lista.lista("201904100")
        ' After the adjustment the end date must lie before today, so the licence stored next is
        ' an expired one.
        info.AdjustLicenseEndDate()
        Assert.True(info.LicenseEndDate < Date.Today)
        lista.SetLicensSetData("201904100", info)
        Try
            Dim program As New clsProgramList()
            ' Only Ec701 and Ec702 are registered, in that order.
            Assert.Equal({"Ec701", "Ec702"}, program.Mylist.Keys.ToArray())
        Finally
            ' DeleteSetting with only an application name removes that whole section, while the
            ' Info keys listed below are removed one by one.
            DeleteSetting("Ec701")
            DeleteSetting("Ec702")
            For Each nyckel In {"Customer", "Company", "Address", "Zipcode", "City", "Email", "Contact", "ChangeAddress", "Check"}
                DeleteSetting("GarraLor", "Info", nyckel)
            Next
        End Try
    End Sub
End Class
