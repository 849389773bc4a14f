''' <summary>
''' Application-wide state: the column-top model (clsEc209) and the recent-files list.
''' </summary>
Public Class clscaeApp
    Inherits clscaeApp_bas
    Public Construction As New clsEc209
    Public RecentFiles As New clsRecentFiles
End Class
