''' <summary>
''' Application object whose Construction is a clsEc204. Both it and RecentFiles are created in New.
''' </summary>
Public Class clscaeApp
    Inherits clscaeApp_bas

    Public Construction As clsEc204
    Public RecentFiles As clsRecentFiles

    Public Sub New()
        Construction = New clsEc204

        RecentFiles = New clsRecentFiles
    End Sub

End Class
