''' <summary>
''' Shows the load cases in clsLasterFile.List in an editable grid and writes the edited rows back
''' to that list. When cyraDex.Construction.Plan.Value is true, the grid has one column for the
''' vertical force; otherwise it has six columns for forces and moments. On Shown, the grid is built
''' and filled from the list. Every cell edit and both buttons rebuild the list from the grid. The
''' OK and Back buttons also hide the form and set the status that the caller reads through Status.
''' </summary>
Public Class dlgLaster
    Private m_Status As enumDialogStatus

    Private Sub dlgLaster_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid_Init()
    End Sub
    Private Sub Grid_Init()
        Dim N As Short
        Dim S() As String
        ' The column count N and the header texts S must agree, because the loop below reads S by
        ' column index.
        If cyraDex.Construction.Plan.Value Then
            N = 1
            ReDim S(0)
            S(0) = "PEdz [kN]"
        Else
            N = 6
            ReDim S(5)
            S(0) = "PEdx" & vbCr & "[kN]"
            S(1) = "PEdy" & vbCr & "[kN]"
            S(2) = "PEdz" & vbCr & "[kN]"
            S(3) = "MEdx" & vbCr & "[kNm]"
            S(4) = "MEdy" & vbCr & "[kNm]"
            S(5) = "MEdz" & vbCr & "[kNm]"
        End If
        With GridEdit
            .CornerLabel = "Last"
            .NumberOfCols = N
            .AutoAddRows = True
            ' Every column gets the same edit control, range and one-decimal format, so forces and
            ' moments are limited to plus or minus 999999.9.
            For I As Short = 0 To .NumberOfCols - 1
                .CurrentCol = I
                .ColLabel = S(I)
                .ControlTyp = enumControlTyp.eEdittal
                .ColMinTal = -999999.9
                .ColMaxTal = 999999.9
                .ColFormat = "####0.0"
            Next
            .ColumnHeaderLines = enumColumnHeaderLines.e2linesoftext
            .Adjust(20)
            .SetRowLabels()
            .SetRowHeight(18)
            .SetFrmSize(Me, btnBacka, OKButton, 12)
        End With
    End Sub

    Private Sub GridEdit_CellEndEdit(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit
        GetDataFromGrid()
    End Sub

    Private Sub dlgLaster_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Grid_Init is called here as well as in Load, so the layout follows Plan.Value as it
        ' stands when the form is shown.
        Grid_Init()
        cyraDex.Frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        SetDataToGridEdit()
        ' Status stays eBreak unless OK or Back overwrites it, so closing the form any other way
        ' reports eBreak.
        m_Status = enumDialogStatus.eBreak
    End Sub
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        GetDataFromGrid()
        Hide()
        m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        GetDataFromGrid()
        Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property
    Private Sub SetDataToGridEdit()
        Dim R As Integer
        R = 0
        For Each O As clsLast In clsLasterFile.List
            With GridEdit
                .CurrentRow = R
                For C As Short = 0 To .NumberOfCols - 1
                    .CurrentCol = C
                    Select Case C
                        ' In plan mode column 0 holds NEdz. Otherwise column 0 is NEdx and NEdz
                        ' sits in column 2.
                        Case 0 : If cyraDex.Construction.Plan.Value Then .Num = O.NEdz.num Else .Num = O.NEdx.num
                        Case 1 : .Num = O.NEdy.num
                        Case 2 : .Num = O.NEdz.num
                        Case 3 : .Num = O.MEdx.num
                        Case 4 : .Num = O.MEdy.num
                        Case 5 : .Num = O.MEdz.num
                    End Select
                Next
                R = R + 1
            End With
        Next
    End Sub
    Private Sub GetDataFromGrid()
        Dim R As Short
        R = 0
        ' The list is rebuilt from every grid row up to eof, so rows deleted in the grid are gone
        ' from the list, and an empty grid leaves an empty list.
        clsLasterFile.List.Clear()
        With GridEdit
            Do While .eof(R) = False
                Dim ORef As New clsLast
                For C As Short = 0 To .NumberOfCols - 1
                    .CurrentCol = C
                    Select Case C
                        Case 0
                            If cyraDex.Construction.Plan.Value Then
                                ORef.NEdz.num = .Num
                                ' In plan mode only NEdz is kept and the other five components are
                                ' zeroed. For example, a row entered as 12.5 becomes NEdz 12.5
                                ' with NEdx, NEdy, MEdx, MEdy and MEdz all 0.
                                ORef.NEdx.num = 0 : ORef.NEdy.num = 0
                                ORef.MEdx.num = 0 : ORef.MEdy.num = 0 : ORef.MEdz.num = 0
                            Else
                                ORef.NEdx.num = .Num
                            End If
                        Case 1 : ORef.NEdy.num = .Num
                        Case 2 : ORef.NEdz.num = .Num
                        Case 3 : ORef.MEdx.num = .Num
                        Case 4 : ORef.MEdy.num = .Num
                        Case 5 : ORef.MEdz.num = .Num
                    End Select
                Next
                clsLasterFile.List.Add(ORef)        ' add last to list
                R = R + 1
            Loop
        End With
        ' The load group is marked as modified after every rebuild, even when no value changed.
        cyraDex.Construction.IndataModifierad = enumPalGruppData.eLaster
    End Sub
End Class
