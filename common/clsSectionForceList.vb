''' <summary>
''' Design section forces of one section (ULS): NEd (kN, tension positive), MyEd and MzEd (kNm)
''' and VEd (kN).
''' </summary>
Public Class clsSectionForce
    Public NEd As New clsFlyttal(-9999999, 9999999, "###0.0")
    Public MyEd As New clsFlyttal(-9999999, 9999999, "###0.0")
    Public MzEd As New clsFlyttal(-9999999, 9999999, "###0.0")
    Public VEd As New clsFlyttal(-9999999, 9999999, "###0.0")

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sets the num of each field instead of replacing the objects, so the ranges and formats given
    ''' at the declarations are kept; GetIndataParam builds each row it reads back with this
    ''' constructor.
    ''' </summary>
    Public Sub New(ByVal NEd As Single, ByVal MyEd As Single, ByVal MzEd As Single, ByVal VEd As Single)
        Me.NEd.num = NEd
        Me.MyEd.num = MyEd
        Me.MzEd.num = MzEd
        Me.VEd.num = VEd
    End Sub
End Class

''' <summary>
''' The section forces a section check goes through (items), kept in the input file one row each.
''' </summary>
Public Class clsSectionForceList
    ''' <summary>
    ''' The index of a force in this list is its row number in the input file.
    ''' </summary>
    Public items As New List(Of clsSectionForce)

    Public ReadOnly Property Antal() As Integer
        Get
            Return items.Count
        End Get
    End Property

    Public Sub SetIndataParam()
        With cyraDex.InputParam
            ' The count is written first; GetIndataParam reads only this many rows, so rows left
            ' beyond it from an earlier, longer list are not read back.
            .SetIndataParamInteger(enumInPar.eSnittkraft_antal, items.Count, 0, 0)
            For i As Integer = 0 To items.Count - 1
                .SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sNd, items(i).NEd.num, i, 0)
                .SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Smdy, items(i).MyEd.num, i, 0)
                .SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Smdz, items(i).MzEd.num, i, 0)
                .SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Svd, items(i).VEd.num, i, 0)
            Next
        End With
    End Sub

    Public Sub GetIndataParam()
        With cyraDex.InputParam
            ' Cleared first so that reading replaces the list rather than adding to it.
            items.Clear()
            ' A stored count of 3 reads rows 0, 1 and 2; a count of 0 leaves the list empty.
            For i As Integer = 0 To .GetIndataParamInteger(enumInPar.eSnittkraft_antal, 0, 0) - 1
                ' The four values are passed in the constructor's order NEd, MyEd, MzEd, VEd,
                ' which must match the order SetIndataParam writes them in.
                items.Add(New clsSectionForce(.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sNd, i, 0),
                                              .GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Smdy, i, 0),
                                              .GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Smdz, i, 0),
                                              .GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Svd, i, 0)))
            Next
        End With
    End Sub
End Class
