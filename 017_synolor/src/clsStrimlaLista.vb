''' <summary>
''' Holds the strips along one direction, together with the strip length and strip count. It moves
''' them to and from cyraDex.InputParam. Riktning picks the X or the Y parameter set, so it must be
''' set before SetIndataParam or GetIndataParam is called. GetIndataParam rebuilds the list from
''' stored rows. Gen, reached through ModifieradGenerate when the length or count changes, replaces
''' the list with evenly spaced strips. In both cases the first and last strips are marked as edge
''' columns. Modifierad combines the change state of every strip with that of the length and count,
''' and Modifierad_SetIndataParam writes back only when that state is True.
''' </summary>
Public Class clsStrimlaLista
    Const MaxAntalBrytpunkter As Integer = 30
    Public Items As New System.Collections.Generic.List(Of clsStrimla)
    Public lengd As New clsFlyttal(0, 999.9, "##0.0")
    Property Riktning As enumStrimleRiktning
    Public Antal As New clsHelTal(2, 15, 0)
    Private m_Xkoordinat(MaxAntalBrytpunkter) As Single

    '******************************************************************************
    '******************************************************************************
    Sub SetIndataParam()

        Dim i As Integer = 0
        ' Riktning chooses between two parallel key sets. The same branching appears again in
        ' GetIndataParam.
        If Riktning = enumStrimleRiktning.Xriktning Then
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_StrimlaX_Antal, Antal.num)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_StrimlaX_Lengd, lengd.num)
            For Each s As clsStrimla In Items
                ' Each strip goes to row i, counting from 0 in list order, as its one-letter Id
                ' and its Krd value.
                cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_StrimlaX_rad_Typ, s.Id, i)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_StrimlaX_rad_Krd, s.Krd.num, i)
                i += 1
            Next
        Else
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_StrimlaY_Antal, Antal.num)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_StrimlaY_Lengd, lengd.num)
            For Each s As clsStrimla In Items
                cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_StrimlaY_rad_Typ, s.Id, i)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_StrimlaY_rad_Krd, s.Krd.num, i)
                i += 1
            Next
        End If


    End Sub

    '******************************************************************************
    '******************************************************************************
    Sub GetIndataParam()

        ' Replaces the list completely. The stored Antal decides how many rows are read back.
        Items.Clear()
        If Riktning = enumStrimleRiktning.Xriktning Then
            lengd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_StrimlaX_Lengd)
            Antal.num = CInt(cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_StrimlaX_Antal))
            For i As Integer = 0 To Antal.num - 1
                Dim b As New clsStrimla
                b.Id = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_StrimlaX_rad_Typ, i)
                b.Krd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_StrimlaX_rad_Krd, i)
                Select Case i
                    ' The first and last rows become edge columns and all others inner columns.
                    ' With Antal 2, both strips are edge columns.
                    Case 0, Antal.num - 1
                        b.eStdPelare = enumStdPelare.eStdKantPelare
                    Case Else
                        b.eStdPelare = enumStdPelare.eStdInnerpelare
                End Select
                Items.Add(b)
            Next
        Else
            lengd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_StrimlaY_Lengd)
            Antal.num = CInt(cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_StrimlaY_Antal))
            For i As Integer = 0 To Antal.num - 1
                Dim b As New clsStrimla
                b.Id = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_StrimlaY_rad_Typ, i)
                b.Krd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_StrimlaY_rad_Krd, i)
                Select Case i
                    Case 0, Antal.num - 1
                        b.eStdPelare = enumStdPelare.eStdKantPelare
                    Case Else
                        b.eStdPelare = enumStdPelare.eStdInnerpelare
                End Select
                Items.Add(b)
            Next

        End If
        Modifierad()

    End Sub

    '******************************************************************************
    '******************************************************************************
    Function Modifierad() As Boolean
        Modifierad = False
        For Each s As clsStrimla In Items
            ' Or evaluates both sides, so every strip's Modifierad is called even after a change
            ' has been found.
            Modifierad = s.Modifierad() Or Modifierad
        Next
        Modifierad = Modifierad Or lengd.Modifierad() Or Antal.Modifierad()
    End Function
    Function ModifieradGenerate() As Boolean
        ' Only a change in length or count regenerates the list. Gen clears Items, so edits made
        ' to single strips are lost then.
        If lengd.Modifierad() Or Antal.Modifierad Then
            Gen()
            ModifieradGenerate = True
        Else
            ModifieradGenerate = False
        End If
    End Function
    Function Modifierad_SetIndataParam() As Boolean
        ' Returns whether anything changed, and writes to the store only in that case.
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then
            SetIndataParam()
        End If
    End Function

    '******************************************************************************
    '******************************************************************************
    Private Sub Gen()
        Dim Dx As Single
        ' Spreads the strips evenly from 0 to lengd. For example, lengd 12.0 with Antal 4 gives Dx
        ' 4.0 and Krd values 0, 4, 8 and 12.
        Dx = lengd.num / (Antal.num - 1)
        Items.Clear()
        For i As Integer = 0 To Antal.num - 1
            Dim b As New clsStrimla
            b.Krd.num = i * Dx
            ' Index 1 is code "S", so every generated strip starts as the Stöd type.
            b.Typ.Index = 1
            Select Case i
                Case 0, Antal.num - 1
                    b.eStdPelare = enumStdPelare.eStdKantPelare
                Case Else
                    b.eStdPelare = enumStdPelare.eStdInnerpelare
            End Select
            Items.Add(b)
        Next
    End Sub

    '******************************************************************************
    '******************************************************************************
    Function kant(ByVal LINJE As Integer) As Boolean
        ' LINJE counts from 1. With 5 strips, kant(1) and kant(5) are True and kant(3) is False.
        kant = LINJE = 1 Or LINJE = Items.Count
    End Function

End Class
