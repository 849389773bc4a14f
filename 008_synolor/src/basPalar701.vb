' Copies one pile row from the shared clsPalFile.List into the caller's ByRef arguments and
' returns True. The row is picked by a 1-based index, and an index above the list count returns
' False with every argument left unchanged.
Option Strict Off
Option Explicit On

Module basPalar701
    Public Function  _
        Palar701 _
        (ByRef item_base_1 As Integer, _
        ByRef Key As Integer, _
        ByRef KeyTension As Integer, _
        ByRef Alpha As Single, _
        ByRef xcrd As Single, _
        ByRef ycrd As Single, _
        ByRef zcrd As Single, _
        ByRef Lutning As Single, _
        ByRef Length As Single _
        ) As Boolean
        Dim td As clsPale
        ' For example, with three rows an index of 3 reads List(2), while 4 returns False.
        If item_base_1 <= clsPalFile.List.Count Then
            td = clsPalFile.List(item_base_1 - 1)
            With td
                Key = .Key.num
                KeyTension = .KeyTension.num
                Alpha = .Alpha.num
                xcrd = .xcrd.num
                ycrd = .ycrd.num
                zcrd = .zcrd.num
                Lutning = .Lutning.num
                Length = .Length.num
            End With
            Palar701 = True
        Else
            Palar701 = False
        End If
    End Function
End Module
