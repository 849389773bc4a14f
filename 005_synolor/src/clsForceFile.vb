''' <summary>
''' Clears the section-force point list, then saves each load whose placement matches STYR, or every
''' load if STYR is empty, under its 1-based list position.
''' </summary>
Public Class clsForceFile
    Inherits clsForceFile_bas


    Public Sub GenLaster(ByVal STYR As String)

        clsFrame.SectionForces.ForcePointList.init()
        Dim LastNr As Integer = 1

        Dim Force As clsForce
        For Each Force In List
            If Force.Placering.Value = STYR Or STYR = vbNullString Then
                With clsFrame.SectionForces.ForcePointList
                    .save(1, 1, LastNr, 1)
                End With
            End If
            LastNr = LastNr + 1
        Next
    End Sub
End Class
