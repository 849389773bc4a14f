''' <summary>
''' The timber check of the continuous beam (clsCalc.Analys, Report): the section forces come from
''' the statics of Construction for the load combinations given.
''' </summary>
Partial Public Class clsEc5_Section
    ''' <summary>
    ''' mode 1: each span's governing moment and shear of the ULS combinations ULS_from_base_1 to
    ''' ULS_too_base_1 into Construction.SectionForce (one row per span, fack), checked by Calc;
    ''' mode 4: the same, and the EC5 table in the report (report); mode 2: the deflection of the
    ''' SLS combination SLS_base_1 into clsDeflection (metres and L/x). Alpha is not used here.
    ''' </summary>
    Public Sub Calc(ByVal mode As Integer, ByVal Alpha As Single, ByVal SLS_base_1 As Integer, ByVal ULS_from_base_1 As Integer, ByVal ULS_too_base_1 As Integer)
        With cyraDex.Construction
            Select Case mode
                Case 1, 4
                    .SectionForce.items.Clear()
                    For f As Integer = 0 To .NodeList.NoOfElement() - 1
                        Dim MEd, VEd As Single
                        .MaxSnittkraft(f, ULS_from_base_1, ULS_too_base_1, MEd, VEd)
                        .SectionForce.items.Add(New clsSectionForce(0, MEd, 0, VEd))
                    Next
                    Calc()
                    If mode = 4 Then report()
                Case 2
                    Dim w, LdivW As Single
                    .MaxNedbojning(SLS_base_1, w, LdivW)
                    clsDeflection.SetValues({0, w, LdivW})
            End Select
        End With
    End Sub
End Class
