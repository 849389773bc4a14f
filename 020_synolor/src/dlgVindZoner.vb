''' <summary>
''' A dialog window. Its button caption comes from the shared application frame, and OK hides the
''' window rather than closing it, so it can be shown again. The link opens a wind-map page in the
''' default browser.
''' </summary>
Public Class dlgVindZoner

  Private m_WindLoad As clsWindLoad = basCyraDex.cyraDex.Construction.Load.Roof.Wind
  Private m_WebServicePath As String = "http://www.garralor.se/php/"

  Private Sub dlgSnoRegioner_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    OKButton.Text = basCyraDex.cyraDex.frm.OKButtonCaptionStang()
  End Sub

  Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
    Me.Hide()
  End Sub

  Private Sub windMapLink_Click(sender As Object, e As EventArgs) Handles windMapLink.Click
    Process.Start(m_WebServicePath & "linklabel.php?app=windmap")
  End Sub

End Class
