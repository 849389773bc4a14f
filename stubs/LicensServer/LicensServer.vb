' Stand-in for the licence server (licens.php) that the programs' clsLicens and the launcher's
' clsLicensLista ask; the real server cannot be had. It answers every request with a refusal, so
' no licence is ever granted through it. On start it points the programs at itself through the
' registry setting GarraLor\Info\LicensServer, which the licence code reads in place of its
' built-in address.
Imports System.Net

Module LicensServer
    Sub Main(ByVal args() As String)
        Dim adress As String = If(args.Length > 0, args(0), "http://localhost:8765/php/")
        Dim lyssnare As New HttpListener()
        lyssnare.Prefixes.Add(adress)
        lyssnare.Start()
        SaveSetting("GarraLor", "Info", "LicensServer", adress)
        Console.WriteLine("Licensserver (ersättning) på " & adress & ": alla förfrågningar nekas.")
        Do
            Dim kontext As HttpListenerContext = lyssnare.GetContext()
            Dim svar() As Byte = System.Text.Encoding.UTF8.GetBytes("NEJ" & vbLf)
            kontext.Response.ContentType = "text/plain"
            kontext.Response.OutputStream.Write(svar, 0, svar.Length)
            kontext.Response.Close()
        Loop
    End Sub
End Module
