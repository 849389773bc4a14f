''' <summary>
''' List is Shared, so all instances work on the same nodes; Initialize on any instance clears them
''' for all.
''' </summary>
Public Class clsKnutFile
    Private mModifierad As Boolean = False
    Public Shared List As New List(Of clsKnut)

    Public Sub Initialize()

        List.Clear()

    End Sub

    ''' <summary>
    ''' The new ID is the current count; Delete renumbers the rest, so IDs stay 0 to n-1.
    ''' </summary>
    Public Sub Add(row As clsKnut)
        row.ID = List.Count
        List.Add(row)
        mModifierad = True
    End Sub


    Private Sub RenumberKnutIds()
        For i As Integer = 0 To List.Count - 1 Step 1
            List.Item(i).ID = i 'ID counting from 0
        Next i
    End Sub


    Public Sub Delete(id As Integer)
        ' If no node has this ID, Find returns Nothing and the overload below does nothing.
        Delete(List.Find(Function(x) x.ID = id))
    End Sub


    Public Sub Delete(row As clsKnut)
        If row IsNot Nothing Then
            ' Remaining IDs are renumbered here so they match the row positions sent to the engine.
            List.Remove(row)
            RenumberKnutIds()
            Modifierad = True
            Modifierad_SetIndataParam()
        End If
    End Sub

    ''' <summary>
    ''' Rows are written by list position i, not by ID; Delete renumbers the IDs so they match.
    ''' </summary>
    Public Sub SetIndataParam()

        Dim i As Integer

        ' Skriv indata till C-funktionerna
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eRam_Antal_Knutar, Me.List.Count, 0, 0)
        i = 0
        For Each knut In List
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eRam_Knut_rad_Xkrd, knut.xKrd.num, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eRam_Knut_rad_Zkrd, knut.zKrd.num, i, 0)
            cyraDex.InputParam.SetIndataParamText(enumInPar.eRam_Knut_rad_Uppltyp, knut.szUpplag, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eRam_Knut_rad_Fjader_x, knut.FjaderX.num, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eRam_Knut_rad_Fjader_y, knut.FjaderY.num, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eRam_Knut_rad_Fjader_z, knut.FjaderZ.num, i, 0)
            i += 1
        Next
    End Sub

    Public Sub GetIndataParam()
        Dim steel As clsKnut
        Dim Check As Boolean

        ' Nodes are rebuilt through Add, so loaded IDs are always 0 to n-1.
        List.Clear()
        For i As Integer = 0 To cyraDex.InputParam.GetIndataParamInteger(enumInPar.eRam_Antal_Knutar, 0, 0) - 1

            steel = New clsKnut
            With steel
                .xKrd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eRam_Knut_rad_Xkrd, i, 0)
                .zKrd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eRam_Knut_rad_Zkrd, i, 0)
                .szUpplag = cyraDex.InputParam.GetIndataParamText(enumInPar.eRam_Knut_rad_Uppltyp, i, 0)
                .FjaderX.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eRam_Knut_rad_Fjader_x, i, 0)
                .FjaderY.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eRam_Knut_rad_Fjader_y, i, 0)
                .FjaderZ.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eRam_Knut_rad_Fjader_z, i, 0)
            End With

            Add(steel)
        Next

        ' Reading Modifierad clears the flag that Add set, so freshly loaded data is not reported
        ' as changed.
        Check = Modifierad

    End Sub

    ''' <summary>
    ''' Reading reports and clears the flag: a second read returns False unless something changed in
    ''' between.
    ''' </summary>
    Public Property Modifierad As Boolean
        Get

            For Each Knuten In List
                mModifierad = Knuten.Modifierad Or mModifierad
            Next

            If mModifierad Then
                mModifierad = False
                Return True
            Else
                Return False
            End If

        End Get

        Set(Value As Boolean)
            mModifierad = Value
        End Set
    End Property

    Public Function Modifierad_SetIndataParam() As Boolean
        ' The write to the engine happens only when something changed, and the check consumes the
        ' flag.
        If Modifierad Then
            SetIndataParam()
            Return True
        Else
            Return False
        End If
    End Function

    Public Function Antal() As Integer
        Return List.Count()
    End Function

    'Use only when ID from C-code
    Public Function GetKnut_base_0(ID As Integer) As clsKnut
        'This function will break if ID-numbering changes after finneilo has been executed

        Return List.Find(Function(x) x.ID = ID)

    End Function

    'Use only when ID from C-code has been incremented by 1
    Public Function GetKnut_base_1(ID As Integer) As clsKnut
        'This function will break if ID-numbering changes after finneilo has been executed

        Return List.Find(Function(x) x.ID = ID - 1)

    End Function

    'Use only when ID from C-code
    Public Shared Function HittaKnut(ID As Integer) As clsKnut

        Return List.Find(Function(x) x.ID = ID)

    End Function

    '
    ' Check if there are at least two supports, or if there is XZY support
    '
    Public Function isUpplagOk() As Boolean

        Dim nknutar As Integer = 0
        For Each Knut In List
            ' Upplag counts a node with any support letter, so two nodes with any support are
            ' enough; a single node is enough only if it is "XZY".
            If Knut.Upplag Then nknutar += 1
        Next

        If nknutar >= 2 Then
            Return True
        Else
            For Each Knut In List
                If Knut.UpplTyp.text = "XZY" Then
                    Return True
                End If
            Next
            Return False
        End If

    End Function

    Public Sub UpdateSetIndataParam()
        ' IDs are renumbered first so they match the row positions that SetIndataParam writes; the
        ' flag is then set so the next Modifierad read reports the change.
        RenumberKnutIds()
        SetIndataParam()
        mModifierad = True
    End Sub

    Public Shared Sub KNTFIL(ByRef nr_base_1 As Integer, ByRef X As Single, ByRef Z As Single, ByRef UPLTYP As String _
                          , ByRef CMND As String)

        ' nr_base_1 counts from 1 and must name an existing node; GetKnut_base_1s maps 1 to ID 0.
        Dim Knut As clsKnut = GetKnut_base_1s(nr_base_1)
        X = Knut.xKrd.num
        Z = Knut.zKrd.num
        UPLTYP = Knut.szUpplag

    End Sub

    Public Shared Sub Fjadrar(ByRef nr_base_1 As Integer, ByRef FjStyvhet() As Single _
                          , ByRef COMND As String)

        Dim Knut As clsKnut = GetKnut_base_1s(nr_base_1)
        ' Index 0 is left untouched, so FjStyvhet needs at least 4 elements; stiffnesses go in the
        ' X, Z, Y (rotation) order of the node's degrees of freedom and support letters.
        FjStyvhet(1) = Knut.FjaderX.num
        FjStyvhet(2) = Knut.FjaderZ.num
        FjStyvhet(3) = Knut.FjaderY.num

    End Sub

    'Use only when list index is based on 1
    Public Shared Function GetKnut_base_1s(ID As Integer) As clsKnut

        ' ID 1 maps to the node with ID 0.
        Return List.Find(Function(x) x.ID = ID - 1)

    End Function

End Class
