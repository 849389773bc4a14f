''' <summary>
''' The log of a section check (EC3, EC5), one row per number nr (a section force, a span): the
''' governing interaction (NEd/NRd, k and MyEd/MyRd, k and MzEd/MzRd, the utilisation and the
''' formula), the governing shear (VEd, VRd, utilisation, formula) and the buckling lengths.
''' Commands: "SAVE" stores the values in row nr, "SMAX" stores them only when the utilisation is
''' higher than the row's, "LOAD" gives the row back in the ByRef arguments (zeros and "" for a
''' row never stored) and "GMAX" gives back the row with the highest utilisation of all rows.
''' </summary>
Public Class clsEc_Log
    Private Class clsRadM
        Public NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, Utn As Single
        Public Formel As String
    End Class
    Private Class clsRadV
        Public VEd, VRd, Utn As Single
        Public Formel As String
    End Class

    Private m_M As New SortedDictionary(Of Integer, clsRadM)
    Private m_V As New SortedDictionary(Of Integer, clsRadV)
    Private m_Lcr As New SortedDictionary(Of Integer, Single())

    ''' <summary>Empties the log before a new check.</summary>
    Public Sub Init()
        m_M.Clear()
        m_V.Clear()
        m_Lcr.Clear()
    End Sub

    Public Sub Ec_Log_M(ByVal nr As Integer, ByRef NEd As Single, ByRef NRd As Single, ByRef kMy As Single, ByRef MyEd As Single, ByRef MyRd As Single,
                        ByRef kMz As Single, ByRef MzEd As Single, ByRef MzRd As Single, ByRef Utn As Single, ByRef Formel As String, ByVal cmd As String)
        Dim r As clsRadM = Nothing
        Select Case cmd
            Case "SAVE", "SMAX"
                If cmd = "SMAX" AndAlso m_M.TryGetValue(nr, r) AndAlso Utn <= r.Utn Then Exit Sub
                r = New clsRadM With {.NEd = NEd, .NRd = NRd, .kMy = kMy, .MyEd = MyEd, .MyRd = MyRd, .kMz = kMz, .MzEd = MzEd, .MzRd = MzRd, .Utn = Utn, .Formel = Formel}
                m_M(nr) = r
                Exit Sub
            Case "LOAD"
                If Not m_M.TryGetValue(nr, r) Then r = New clsRadM With {.Formel = ""}
            Case "GMAX"
                r = New clsRadM With {.Formel = ""}
                For Each rad As clsRadM In m_M.Values
                    If rad.Utn > r.Utn Then r = rad
                Next
            Case Else
                Exit Sub
        End Select
        NEd = r.NEd : NRd = r.NRd : kMy = r.kMy : MyEd = r.MyEd : MyRd = r.MyRd
        kMz = r.kMz : MzEd = r.MzEd : MzRd = r.MzRd : Utn = r.Utn : Formel = r.Formel
    End Sub

    Public Sub Ec_Log_V(ByVal nr As Integer, ByRef VEd As Single, ByRef VRd As Single, ByRef Utn As Single, ByRef Formel As String, ByVal cmd As String)
        Dim r As clsRadV = Nothing
        Select Case cmd
            Case "SAVE", "SMAX"
                If cmd = "SMAX" AndAlso m_V.TryGetValue(nr, r) AndAlso Utn <= r.Utn Then Exit Sub
                m_V(nr) = New clsRadV With {.VEd = VEd, .VRd = VRd, .Utn = Utn, .Formel = Formel}
                Exit Sub
            Case "LOAD"
                If Not m_V.TryGetValue(nr, r) Then r = New clsRadV With {.Formel = ""}
            Case "GMAX"
                r = New clsRadV With {.Formel = ""}
                For Each rad As clsRadV In m_V.Values
                    If rad.Utn > r.Utn Then r = rad
                Next
            Case Else
                Exit Sub
        End Select
        VEd = r.VEd : VRd = r.VRd : Utn = r.Utn : Formel = r.Formel
    End Sub

    ''' <summary>The buckling lengths Lcr,y and Lcr,z (m) of row nr: "SAVE" or "LOAD".</summary>
    Public Sub Ec_Log_Lcr(ByVal nr As Integer, ByRef Lky As Single, ByRef Lkz As Single, ByVal cmd As String)
        Select Case cmd
            Case "SAVE"
                m_Lcr(nr) = {Lky, Lkz}
            Case "LOAD"
                Dim l() As Single = Nothing
                If m_Lcr.TryGetValue(nr, l) Then
                    Lky = l(0) : Lkz = l(1)
                Else
                    Lky = 0 : Lkz = 0
                End If
        End Select
    End Sub

    ''' <summary>The buckling lengths of the rows, in the report (cyraDex.Doc).</summary>
    Public Sub Report()
        If m_Lcr.Count = 0 Then Exit Sub
        With cyraDex.Doc
            .BeginTable(5)
            For Each kvp As KeyValuePair(Of Integer, Single()) In m_Lcr
                If .PrintHeading(1) Then
                    .AddRows(2)
                    .AddText("Knäcklängder...............................................@")
                    .AddRows(1)
                    .AddText("  nr   Lcr,y   Lcr,z")
                    .AddText("          m       m")
                End If
                .AddWrite({"I4", "F8.2", "F8.2"}, kvp.Key, kvp.Value(0), kvp.Value(1))
            Next
            .EndTable()
        End With
    End Sub
End Class
