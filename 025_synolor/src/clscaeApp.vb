''' <summary>
''' Application object holding the single construction model and the recent-files list, and
''' supplying the About text lines.
''' </summary>
Public Class clscaeApp
    Inherits clscaeApp_bas
    Public Construction As New clsEc502
    Public RecentFiles As New clsRecentFiles

    Public Overloads Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        Dim lOK As Boolean = True
        ' Rows 0 and 1 have the same text, row 1 marked as a heading. Any other row returns False,
        ' which ends the list.
        Select Case r
            Case 0
                bRubrik = False
                szRad = "Pelare trä"
            Case 1
                bRubrik = True
                szRad = "Pelare trä"
            Case Else
                lOK = False
        End Select

        Return lOK

    End Function

End Class
