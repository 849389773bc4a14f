''' <summary>
''' Keeps the list of area loads and moves it to and from cyraDex.InputParam as numbered rows plus a
''' row count. Set writes the rows and then the count, and Get reads the count and then that many
''' rows, so the two stay in step. The Gen methods replace the whole list with one load covering the
''' full grid, built from floor or roof data. SetLimits passes the grid size on to every load.
''' </summary>
Public Class clsYtLastList
    Public Items As New System.Collections.Generic.List(Of clsYtLast)

    '******************************************************************************
    '******************************************************************************
    Sub SetIndataParam()

        Dim i As Integer = 0
        For Each s As clsYtLast In Items
            ' Each load goes to row i, counting from 0 in list order: four grid lines followed by
            ' three load values.
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_Ytlast_rad_LinjeX1, s.Radx1.num, i)
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_Ytlast_rad_LinjeY1, s.Rady1.num, i)
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_Ytlast_rad_LinjeX2, s.Radx2.num, i)
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_Ytlast_rad_LinjeY2, s.Rady2.num, i)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_Ytlast_rad_Egenvikt, s.Gk.num, i)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_Ytlast_rad_Nyttig_Bunden, s.Qkb.num, i)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_Ytlast_rad_Nyttig_Fri, s.Qkf.num, i)
            i += 1
        Next
        ' The count is written after the rows and equals Items.Count. GetIndataParam reads it
        ' first to know how many rows to fetch.
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_Ytlast_Antal, Items.Count)
    End Sub

    '******************************************************************************
    '******************************************************************************
    Sub GetIndataParam()
        Dim i As Integer
        Items.Clear()
        ' A stored count of 0 leaves the list empty.
        Dim Ant As Integer = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_Ytlast_Antal)
        For i = 0 To Ant - 1
            Dim s As New clsYtLast
            s.Radx1.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_Ytlast_rad_LinjeX1, i)
            s.Rady1.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_Ytlast_rad_LinjeY1, i)
            s.Radx2.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_Ytlast_rad_LinjeX2, i)
            s.Rady2.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_Ytlast_rad_LinjeY2, i)
            s.Gk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_Ytlast_rad_Egenvikt, i)
            s.Qkb.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_Ytlast_rad_Nyttig_Bunden, i)
            s.Qkf.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_Ytlast_rad_Nyttig_Fri, i)
            Items.Add(s)
        Next
    End Sub

    '******************************************************************************
    '******************************************************************************
    Function Modifierad() As Boolean
        ' An empty list reports False. Or keeps calling Modifierad on every item, even after a
        ' True.
        Modifierad = False
        For Each s As clsYtLast In Items
            Modifierad = s.Modifierad() Or Modifierad
        Next
    End Function
    Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then
            SetIndataParam()
        End If
    End Function

    '******************************************************************************
    '******************************************************************************
    Sub SetLimits(ByVal Antalx As Integer, ByVal Antaly As Integer)
        ' Only loads already in the list get the new limits. Loads added later need another call.
        For Each s As clsYtLast In Items
            s.SetLimits(Antalx, Antaly)
        Next
    End Sub

    '******************************************************************************
    '******************************************************************************
    Sub GenYtLasterFloor(ByVal floor As clsFloorLoad, ByVal Antalx As Integer, ByVal Antaly As Integer)
        Dim s As New clsYtLast
        Items.Clear()
        s.Radx1.num = 1
        s.Radx2.num = Antalx
        s.Rady1.num = 1
        s.Rady2.num = Antaly

        s.Gk.num = floor.Egentyngd.num
        s.Qkb.num = 0
        ' Qkb is set to zero, and Qkf is the floor Q multiplied by 1.5. For example, Q 2.0 gives
        ' Qkf 3.0.
        s.Qkf.num = floor.Q.num * 1.5
        Items.Add(s)
    End Sub

    '******************************************************************************
    '******************************************************************************
    Sub GenYtLasterRoof(ByVal roof As clsRoofLoad, ByVal Antalx As Integer, ByVal Antaly As Integer)
        Dim s As New clsYtLast
        Items.Clear()
        s.Radx1.num = 1
        s.Radx2.num = Antalx
        s.Rady1.num = 1
        s.Rady2.num = Antaly

        s.Gk.num = roof.Egentyngd.num
        s.Qkb.num = 0
        ' Same as the floor case, except that Qkf takes roof.Snow.q() multiplied by 1.5.
        s.Qkf.num = roof.Snow.q() * 1.5
        Items.Add(s)
    End Sub


End Class
