''' <summary>
''' Fills in buckling lengths and load inputs for one column. The buckling lengths Lky and Lkz are
''' written into the section of the global cyraDex.Construction, not into this instance, so they
''' reach the section only when this column belongs to that object. SetLcr scales the column length
''' by a factor chosen from the Euler case. Inner_bjl and Inner_Tak copy a typeColumn's length and
''' windward distance into the Load fields, for a floor-loaded column and a roof-loaded column
''' respectively. Both reset Lky and Lkz to the plain length and clear bCornerColumn. Parameter
''' get/set only defers to the base class.
''' </summary>
Public Class clsColumn_ec502

    Inherits clsColumn_bas

    Public Overrides Sub SetLcr()

        ' Index 0 gives factor 1.0, index 1 gives 0.8 and index 2 gives 2.1, always the same for
        ' both axes. For example, Langd 3 with index 2 gives 6.3. Any other index leaves both
        ' buckling lengths unchanged.
        Select Case Euler.Index

            Case 0

                cyraDex.Construction.Section.Lky.num = Langd.num

                cyraDex.Construction.Section.Lkz.num = Langd.num


            Case 1

                cyraDex.Construction.Section.Lky.num = CSng(Langd.num * 0.8)

                cyraDex.Construction.Section.Lkz.num = CSng(Langd.num * 0.8)


            Case 2

                cyraDex.Construction.Section.Lky.num = CSng(Langd.num * 2.1)

                cyraDex.Construction.Section.Lkz.num = CSng(Langd.num * 2.1)


        End Select

    End Sub

    Public Sub Inner_bjl(ByRef column As typeColumn)


        Langd.num = column.Length
        ' Roof load is switched off and floor load on, so the roof widths are zeroed and only the
        ' floor widths below feed the load.
        Load.Taklaster.Value = False
        Load.Tak_bx.num = 0.0F
        Load.Tak_by.num = 0.0F
        Load.Bjalklagslaster.Value = True
        Load.Bjl_bx.num = Delning_x.num
        ' Half of the roof tributary width Stagn_Tak_by. With the 7.2 set in clsEc502's
        ' constructor this gives 3.6.
        Load.Bjl_by.num = Load.Stagn_Tak_by.num / 2.0F
        Load.Vind_Avstand_Lovart.num = column.distance
        Load.Vind_bxby.num = Delning_x.num
        Load.FormfaktorVindTryck.num = 0.3F
        Load.FormfaktorVindSug.num = -0.3F
        ' Ratio of length to spacing, e.g. 3 / 1.2 = 2.5.
        Load.Stagn_Vind_hb.num = Langd.num / Delning_x.num
        Load.Stagn_Vind_bxby.num = Load.Stagn_Tak_bx.num
        Load.Stagn_Vind_bz.num = column.Length
        cyraDex.Construction.Section.Lky.num = Langd.num
        cyraDex.Construction.Section.Lkz.num = Langd.num
        bCornerColumn = False
    End Sub
    Public Sub Inner_Tak(ByRef column As typeColumn)


        Langd.num = column.Length
        Load.Taklaster.Value = True

        ' Only hall types A, B and D set the roof widths; for any other value Tak_bx and Tak_by
        ' keep their earlier values. Type D doubles both spacings, so a spacing of 1.2 gives 2.4
        ' by 2.4.
        Select Case Halltyp.Value
            Case "A", "B"
                Load.Tak_bx.num = Delning_x.num
                Load.Tak_by.num = Load.Stagn_Tak_by.num / 2.0F

            Case "D"
                Load.Tak_bx.num = Delning_x.num * 2.0F
                Load.Tak_by.num = Delning_y.num * 2.0F
        End Select
        ' The floor widths are still filled by hall type even though floor loads are off, so they
        ' hold sensible values if the flag is turned on later.
        Load.Bjalklagslaster.Value = False

        Select Case Halltyp.Value
            Case "A", "B"
                Load.Bjl_bx.num = Delning_x.num
                Load.Bjl_by.num = Load.Stagn_Tak_by.num / 2.0F

            Case "D"
                Load.Bjl_bx.num = Delning_x.num * 2.0F
                Load.Bjl_by.num = Delning_y.num * 2.0F
        End Select
        Load.Vind_Avstand_Lovart.num = column.distance
        Load.Vind_bxby.num = Delning_x.num

        ' The wind form factors are the same ±0.3 for every handled hall type; other types keep
        ' their previous factors.
        Select Case Halltyp.Value
            Case "A", "B"
                Load.FormfaktorVindTryck.num = 0.3F
                Load.FormfaktorVindSug.num = -0.3F

            Case "D"
                Load.FormfaktorVindTryck.num = 0.3F
                Load.FormfaktorVindSug.num = -0.3F
        End Select
        Load.Stagn_Vind_hb.num = Langd.num / Delning_x.num
        Load.Stagn_Vind_bxby.num = Load.Stagn_Tak_bx.num
        Load.Stagn_Vind_bz.num = column.Length
        cyraDex.Construction.Section.Lky.num = Langd.num
        cyraDex.Construction.Section.Lkz.num = Langd.num
        bCornerColumn = False
    End Sub
    Public Overrides Sub SetIndataParam()
        MyBase.SetIndataParam()

    End Sub
    Public Overrides Sub GetIndataParam()
        MyBase.GetIndataParam()
    End Sub

End Class
