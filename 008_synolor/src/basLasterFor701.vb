''' <summary>
''' Copies the six force and moment values of one clsLasterFile.List row into the ByRef outputs. It
''' takes a 1-based item number, so item 1 reads List(0). If the number exceeds the count, it
''' returns False and leaves the outputs unchanged.
''' </summary>
Module basLasterFor701

    Public Function Laster701(ByRef item_base_1 As Integer, _
    ByRef NEdx As Single, _
    ByRef NEdy As Single, _
    ByRef NEdz As Single, _
    ByRef MEdx As Single, _
    ByRef MEdy As Single, _
    ByRef MEdz As Single) As Boolean

        If item_base_1 <= clsLasterFile.List.Count Then
            With clsLasterFile.List(item_base_1 - 1) '0-indexing
                NEdx = .NEdx.num
                NEdy = .NEdy.num
                NEdz = .NEdz.num
                MEdx = .MEdx.num
                MEdy = .MEdy.num
                MEdz = .MEdz.num
            End With
            Return True
        Else
            Return False
        End If

    End Function
End Module
