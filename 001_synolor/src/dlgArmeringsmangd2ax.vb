''' <summary>
''' A dialog for viewing and editing reinforcement areas per section. It shows four numeric columns
''' (ULS and SLS values) taken from cyraDex.Construction.Armering, with one grid row per record.
''' When the dialog is shown, the grid is set up and filled, and the status is set to eBreak. Each
''' finished cell edit, and the OK and Back buttons, write the whole grid back into Armering. OK
''' then hides the form and sets the status to eNext, and Back does the same with ePrevious; the
''' Status property exposes the result.
''' </summary>
Public Class dlgArmeringsmangd2ax
    ''' <summary>
    ''' Keeps eBreak from Shown unless OK or Back runs, so closing the form any other way leaves
    ''' eBreak.
    ''' </summary>
    Private m_Status As enumDialogStatus

    Private Sub dlgArmeringsmangd2ax_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid_Init()
    End Sub

    ''' <summary>
    ''' The Chr(13) in each label splits the header text over the two header lines set by
    ''' e2linesoftext.
    ''' </summary>
    Private Sub Grid_Init()  'gild
        Dim Col(3) As String
        Col(0) = "Asok ULS " & Chr(13) & "[mm²]"
        Col(1) = "Asuk ULS" & Chr(13) & " [mm²]"
        Col(2) = "Asok SLS" & Chr(13) & " [mm²]"
        Col(3) = "Asuk SLS" & Chr(13) & " [mm²]"

        With GridEdit
            .CornerLabel = "Snitt"
            .NumberOfCols = 4
            .NumberOfRows = 200

            ' Col(i) only has indices 0 to 3, so NumberOfCols must stay at four or fewer.
            For i As Int16 = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentCol = i
                GridEdit.ColLabel = Col(i)
                GridEdit.ControlTyp = enumControlTyp.eEdittal
                ' Each column takes values from 0 to 999999, shown with no decimals.
                GridEdit.ColMinTal = 0
                GridEdit.ColMaxTal = 999999
                GridEdit.ColFormat = "###0"
                .ColWidth = 65
            Next

            .ColumnHeaderLines = enumColumnHeaderLines.e2linesoftext
            .Adjust(20)
            .SetRowLabels()
            .SetRowHeight(18)
            .SetFrmSize(Me, btnBacka, OKButton, 12)
        End With
    End Sub

    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit
        ' Copies every row back after each edit, not just the edited cell.
        GetDataFromGrid()
    End Sub

    Private Sub dlgArmeringsmangd2ax_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Grid_Init()
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        SetDataToGridEdit()
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    'gild
    Private Sub SetDataToGridEdit()
        With cyraDex

            ' With antal = 0 the loop does not run and the grid stays empty.
            For row As Int16 = 0 To .Construction.Armering.antal - 1
                ' Load(row) makes that record current, so the four numbase reads in the inner loop
                ' come from it.
                cyraDex.Construction.Armering.Load(row)
                For i As Int16 = 0 To GridEdit.NumberOfCols - 1
                    GridEdit.CurrentRow = row
                    GridEdit.CurrentCol = i
                    Select Case i
                        Case 0
                            GridEdit.Num = cyraDex.Construction.Armering.AsokBrott.numbase
                        Case 1
                            GridEdit.Num = cyraDex.Construction.Armering.AsukBrott.numbase
                        Case 2
                            GridEdit.Num = cyraDex.Construction.Armering.AsokBruks.numbase
                        Case 3
                            GridEdit.Num = cyraDex.Construction.Armering.AsukBruks.numbase
                    End Select
                Next
            Next
        End With
    End Sub

    Private Sub GetDataFromGrid()
        ' Starts at 0 because an unassigned Int16 is zero.
        Dim row As Int16
        With cyraDex
            ' Stops at the first row where eof is true; each row before it is loaded, updated
            ' column by column, and saved.
            Do Until GridEdit.eof(row)
                cyraDex.Construction.Armering.Load(row)

                For i As Int16 = 0 To GridEdit.NumberOfCols - 1
                    'GridEdit_CellEndEdit kör ej vid byte av ark . 
                    GridEdit.CurrentCol = i
                    Select Case i
                        Case 0
                            cyraDex.Construction.Armering.AsokBrott.numbase = GridEdit.Num
                        Case 1
                            cyraDex.Construction.Armering.AsukBrott.numbase = GridEdit.Num
                        Case 2
                            cyraDex.Construction.Armering.AsokBruks.numbase = GridEdit.Num
                        Case 3
                            cyraDex.Construction.Armering.AsukBruks.numbase = GridEdit.Num
                    End Select
                Next
                cyraDex.Construction.Armering.Save(row)
                row = row + 1
            Loop

            ' Runs once, after every row has been saved.
            cyraDex.Construction.Armering.SetIndataParam()
        End With
    End Sub
End Class
