''' <summary>
''' Holds the shared section-force and edge-force objects and two load helpers. LSTIND fetches load
''' number NR from the slab's force file and divides its PV and PH values by 1000. TRNLST copies PV
''' and PH into PZV and PZH and, for load type 3 only, sets C to the length L.
''' </summary>
Public Class clsFrame
    Public Shared SectionForces As New clsElementSectionForces
    Public Shared EdgeForce As New clsElementEdgeForce

    Public Shared Sub TRNLST(ByRef L As Single, ByRef DX As Single, ByRef DZ As Single, ByRef TM(,) As Single, ByRef LSTTYP As Integer, ByRef LSTRIK As String, ByRef PV As Single, ByRef PH As Single, ByRef A As Single, ByRef C As Single, ByVal PXV As Single, ByVal PXH As Single, ByRef PZV As Single, ByRef PZH As Single)

        PZV = PV
        PZH = PH
        If LSTTYP = 3 Then
            C = L
        End If
    End Sub

    Public Shared Sub LSTIND(ByRef STANG As Integer, ByRef NR As Integer, ByRef LSTTYP As Integer, ByRef LSTRIK As String, ByRef PV As Single, ByRef PH As Single, ByRef A As Single, ByRef C As Single, ByRef COMND As String)
        Dim LastNr As Integer
        cyraDex.Construction.Skiva.ForceFile.Load_base_1(NR, LastNr, LSTTYP, LSTRIK, PV, PH, A, C)
        PV = PV / 1000
        PH = PH / 1000
    End Sub


End Class
