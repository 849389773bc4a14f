''' <summary>
''' The strip of the slab as a continuous beam for the frame analysis of clsFrame.
''' </summary>
Partial Public Class clsFrame
    ''' <summary>
    ''' Analyses the strip as a continuous beam for every load combination: a node at each place of
    ''' clsNodeFile.List (a support holds x and z, a fixed end also the rotation, a free end
    ''' nothing, a rotational spring adds its Styvhet, kNm/rad), a bar of section 1
    ''' (clsMaterial.MTRLFIL) between each two, and every load of Load.ForceList put on the bar
    ''' where it starts, its Start (along the strip) then counted from the bar's node j. IBEAM is
    ''' the status of the analysis (enumFrameStatusCode, 0 when it went through).
    ''' </summary>
    Public Sub Frame_beam(ByRef IBEAM As Integer)
        Dim noder As List(Of clsNode) = clsNodeFile.List
        Dim eStatusCode As enumFrameStatusCode

        clsKnutFile.List.Clear()
        For Each nod As clsNode In noder
            Dim knut As New clsKnut
            knut.ID = clsKnutFile.List.Count
            knut.xKrd.num = nod.x
            Select Case nod.Typ
                Case enumNodeType.eFastinspänd
                    knut.szUpplag = "XZY"
                Case enumNodeType.eFriande
                    knut.szUpplag = ""
                Case Else
                    knut.szUpplag = "XZ"
            End Select
            If nod.Typ = enumNodeType.eRotationsfjäder Then knut.FjaderY.num = nod.Styvhet.num
            clsKnutFile.List.Add(knut)
        Next

        clsStangFile.Lista.Clear()
        For i As Integer = 1 To noder.Count - 1
            Dim stang As New clsStang
            stang.ID = i - 1
            stang.KnutJ.num = i
            stang.KnutK.num = i + 1
            clsStangFile.Lista.Add(stang)
        Next

        For Each force As clsForce In clsForceFile_bas.List
            If force.StangList.Count > 0 Then Continue For
            For i As Integer = noder.Count - 2 To 0 Step -1
                If force.Start.num >= noder(i).x - 0.0001 Or i = 0 Then
                    force.AddStang(i)
                    force.Start.num = Math.Max(0, force.Start.num - noder(i).x)
                    Exit For
                End If
            Next
        Next

        Clear_Stdat_list()
        Clear_KnutLast_list()
        Frame_calc(eStatusCode)
        IBEAM = eStatusCode
    End Sub
End Class
