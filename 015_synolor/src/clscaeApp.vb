' Creates the application's construction (clsEc101) and its recent-files list whenever the object
' is made.
Option Strict Off
Option Explicit On
Public Class clscaeApp
    Inherits clscaeApp_bas

    Public Construction As clsEc101
    Public RecentFiles As clsRecentFiles

    Sub New()
        Construction = New clsEc101
        RecentFiles = New clsRecentFiles
    End Sub

End Class
