Option Strict Off
Option Explicit On
Public Class clscaeApp
    Inherits clscaeApp_bas

    ''' <summary>
    ''' frmMain recalculates and draws through Construction's Modifierad and Graphics.
    ''' </summary>
    Public Construction As New clsEc231
    Public RecentFiles As New clsRecentFiles

End Class
