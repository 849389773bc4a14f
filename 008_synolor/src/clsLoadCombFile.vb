''' <summary>
''' Keeps the load combinations in a shared list, moves them to and from the InputParam store,
''' tracks edits and prints them. The constructor seeds seven named defaults. GetIndataParam
''' replaces them with stored rows when a positive count is stored, and SetIndataParam writes back
''' the count, each row's text and each factor by row and load-type column. LoadFaktors and OMLKB
''' take combination numbers counted from 1 and feed Report, which prints only when some combination
''' is nonzero.
''' </summary>
Public Class clsLoadCombFile
    Public Shared list As New List(Of clsLoadComb)

    Private Shared InitList As New List(Of clsLoadComb)

    Property NoOfLoads As Integer = 50

    'Constructor for initalization at program start
    Public Sub New()
        ' NoOfLoads is already 50 here because property initializers run before the constructor
        ' body. The entries are three SLS then four ULS, and InitList keeps them as the fallback
        ' types and names for GetIndataParam.
        InitList.Add(New clsLoadComb(clsLoadComb.enumType.SLS, "SLS-K", NoOfLoads))
        InitList.Add(New clsLoadComb(clsLoadComb.enumType.SLS, "SLS-F1", NoOfLoads))
        InitList.Add(New clsLoadComb(clsLoadComb.enumType.SLS, "SLS-F2", NoOfLoads))
        InitList.Add(New clsLoadComb(clsLoadComb.enumType.ULS, "ULS-A1", NoOfLoads))
        InitList.Add(New clsLoadComb(clsLoadComb.enumType.ULS, "ULS-A2", NoOfLoads))
        InitList.Add(New clsLoadComb(clsLoadComb.enumType.ULS, "ULS-B1", NoOfLoads))
        InitList.Add(New clsLoadComb(clsLoadComb.enumType.ULS, "ULS-B2", NoOfLoads))
        For Each Item In InitList
            list.Add(Item)
        Next

    End Sub


    'Properties
    '----------

    'Number of load combinations
    Public ReadOnly Property Antal() As Integer
        Get
            Return list.Count
        End Get
    End Property

    'Clear list
    Public Shared Sub Clear()
        list.Clear()
    End Sub

    'Set data to IndataParam
    Public Sub SetIndataParam()
        Dim iii As Integer = 0
        With basCyraDex.cyraDex.InputParam
            .SetIndataParamInteger(enumInPar.eLastkomb_Antal, Antal, 0, 0)
            For Each L In list
                .SetIndataParamText(enumInPar.eLastkomb_rad_Text, L.desc, iii, 0)
                For Each FAKT In L.LoadFaktors
                    ' FAKT.Key, a load-type value, serves as the column, so row iii stores only
                    ' the factors its dictionary holds.
                    .SetIndataParamSingle(enumInPar.eLastkomb_rad_Kol_Fakt, FAKT.Value.num, iii, FAKT.Key)
                Next
                iii += 1
            Next
        End With
    End Sub

    'Get data from IndataParam
    Public Sub GetIndataParam()

        'hämta antal
        Dim num As Integer = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLastkomb_Antal, 0, 0)
        ' A stored count of zero or less leaves the current list, such as the seeded defaults,
        ' untouched.
        If num > 0 Then
            list.Clear()
            For iRow As Integer = 0 To num - 1
                Dim dict As New SortedDictionary(Of clsLoadType.enumStandard, clsCombFakt)
                For iCol As Integer = 0 To NoOfLoads - 1
                    ' Only defined cells are read, so the rebuilt dictionary holds keys for just
                    ' those columns, in ascending order.
                    If basCyraDex.cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLastkomb_rad_Kol_Fakt, iRow, iCol) Then
                        dict.Add(iCol, New clsCombFakt(basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastkomb_rad_Kol_Fakt, iRow, iCol)))
                    End If
                Next
                ' A row takes its type from InitList (ULS past its end) and keeps the name it was
                ' saved with.
                Dim e As clsLoadComb.enumType = If(iRow < InitList.Count, InitList(iRow).e, clsLoadComb.enumType.ULS)
                Dim desc As String = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eLastkomb_rad_Text, iRow, 0)
                list.Add(New clsLoadComb(e, If(desc = "", If(iRow < InitList.Count, InitList(iRow).desc, ""), desc), dict))
            Next
        Else
            'use Initial list
        End If
    End Sub

    Dim m_Modifierad As Boolean
    Public Function Modifierad() As Boolean

        For Each L In list
            ' Or, unlike OrElse, reads L.Modifierad from every entry even after one is True. The
            ' flag is reset before True is returned, so each call starts from False.
            m_Modifierad = L.Modifierad Or m_Modifierad
        Next
        If m_Modifierad Then
            m_Modifierad = False
            Return True
        End If
        Return False

    End Function

    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function

    'Calculation
    '-----------

    'Test if one or more load combination are non zero
    Public Shared Function NonZero() As Boolean

        NonZero = False
        For Each L In list
            NonZero = L.NonZero Or NonZero
        Next
    End Function

    Public Shared Function LoadFaktors(ByRef ILKB_base_1 As Integer) As List(Of Single)

        Dim lc As clsLoadComb = list(ILKB_base_1 - 1)
        'extract from sorteded dict<id, combFakt> to list<val>
        Dim result As New List(Of Single)
        Dim iMax As Integer = 0
        For Each key In lc.LoadFaktors.Keys
            iMax = Math.Max(key, iMax)
        Next
        ' The result runs from key 0 to the highest key, with zero where no factor exists. For
        ' example, keys 0 and 3 holding 1.35 and 1.5 give 1.35, 0, 0, 1.5, and an empty dictionary
        ' gives a single 0.
        For i = 0 To iMax
            result.Add(0)
        Next
        For Each e In lc.LoadFaktors
            result(e.Key) = e.Value.num
        Next
        Return result
    End Function
    Public Shared Function OMLKB(ByRef iLKB_base_1 As Integer) As Boolean
        ' Numbers above list.Count return False instead of indexing past the end of the list.
        If iLKB_base_1 <= list.Count Then
            Return list(iLKB_base_1 - 1).NonZero
        End If
        Return False
    End Function

    'Print
    '-----

    'Print report

    Public Sub Report()
        If NonZero() Then
            Dim iii As Integer = 0
            With basCyraDex.cyraDex.Doc
                .AddRows(2)
                .BeginTable(10)
                .AddText("Lastkombinationer..@")
                .AddRows(1)
                For Each L In list
                    iii = iii + 1
                    If .PrintHeading(1) Then
                        .AddText("Komb Ingående laster med partialkoefficienter.@")
                        Dim STR As String = " nr"
                        For ill As Integer = 1 To NoOfLoads + 1
                            STR = STR & .Format_Heltal(ill, 5)
                        Next ill
                        .AddText(STR)
                    End If
                    ' iii advances for every combination, so printed numbers match list positions
                    ' even when all-zero rows are skipped.
                    If OMLKB(iii) Then
                        'Här OK resultat
                        Dim oneRow As String = .Format_Heltal(iii, 3) & "  "
                        For Each v In LoadFaktors(iii)
                            ' Factors within 0.001 of zero print as "  .  ", which is five
                            ' characters wide, matching the 5 passed to Format_Flyttal.
                            If Math.Abs(v) > 0.001 Then
                                oneRow &= .Format_Flyttal(v, 5, 2)
                            Else
                                oneRow &= "  .  "
                            End If
                        Next
                        .AddText(oneRow)
                    End If
                Next
                .EndTable()
            End With
        End If
    End Sub


End Class
