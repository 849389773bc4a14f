' Wind zone help dialog: Load takes the OK caption from the shared form helper, and the link opens
' the wind map page through the shell's default handler.
Option Strict Off
Option Explicit On
Public Class dlgVindZoner

    Private m_WindLoad As clsWindLoad = cyraDex.Construction.Load.Roof.Wind
    Private m_WebServicePath As String = "http://www.byggberakning.example/php/"

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub dlgSnoRegioner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Hides instead of closing, so the same instance can be shown again.
        Me.Hide()
    End Sub

    Private Sub windMapLink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles windMapLink.Click
        System.Diagnostics.Process.Start(m_WebServicePath & "linklabel.php?app=windmap")
    End Sub

End Class
