' Edits a table of rows, each holding a y coordinate, a z coordinate and a diameter in
' millimetres, stored in cyraDex.Construction.ArmeringsAreaYZ. Load builds the three-column grid.
' Shown copies the stored rows into it and sets the status to eBreak. Every finished cell edit,
' and each of the two buttons, writes the whole grid back row by row. The OK and back buttons then
' hide the form and set eNext or ePrevious, which the caller reads through Status.
Imports System.Windows.Forms

Public Class dlgArmeringsAreaYZ

    Private m_Status As enumDialogStatus

    Private Sub dlgArmeringsAreaYZ_Load(ByVal sender As Object,
                                        ByVal e As System.EventArgs) Handles MyBase.Load

        'Det som behöver göras innan formen visas för användaren

        Dim dlgTitles(2) As String

        dlgTitles(0) = "ykrd" & vbCr & "[mm]"
        dlgTitles(1) = "zkrd" & vbCr & "[mm]"
        dlgTitles(2) = "diam" & vbCr & "[mm]"


        With Me.GridEdit

            .CornerLabel = "Järn"
            ' The column count follows the title array: UBound 2 - LBound 0 + 1 gives 3 columns.
            .NumberOfCols = UBound(dlgTitles) - LBound(dlgTitles) + 1
            ' Fixed upper limit on the number of rows the grid offers.
            .NumberOfRows = 250 'MAXANTAL

            ' Every column gets the same numeric edit settings: range -999999.9 to 999999.9, shown
            ' with one decimal.
            For n As Short = 0 To .NumberOfCols - 1
                .CurrentCol = n
                .ColLabel = dlgTitles(n)
                .ControlTyp = enumControlTyp.eEdittal
                .ColMinTal = -999999.9 'MINTAL
                .ColMaxTal = 999999.9 'MAXTAL
                .ColFormat = "####0.0" 'FORMAT
            Next

            .ColumnHeaderLines = enumColumnHeaderLines.e2linesoftext
            .RowHeadersWidth = 50
            .Adjust(20)
            .SetRowLabels()
            .SetRowHeight(18)
            .SetFrmSize(Me, Me.btnBacka, Me.OKButton, 12)
        End With

    End Sub

    ''' <summary>
    ''' Writing back after each cell edit keeps the stored rows and the count in step with the grid,
    ''' even before a button is pressed.
    ''' </summary>
    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit

        GetDataFromGrid()

    End Sub

    Private Sub dlgArmeringsAreaYZ_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        'Detta händer när formen har visats
        cyraDex.frm.SetOkAndBackaButton(Me.OKButton, Me.btnBacka, Nothing)

        'Sätter data till GridEdit
        Call Me.SetDataToGridEdit()

        ' In this file only the two buttons and the Status setter change this value, so eBreak
        ' stays if the form is left any other way.
        Me.m_Status = enumDialogStatus.eBreak

    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click

        Me.GetDataFromGrid()

        Me.Hide() '  Detta döljer formen

        Me.m_Status = enumDialogStatus.eNext

    End Sub

    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click

        Me.GetDataFromGrid()

        Me.Hide() '  Detta döljer formen

        Me.m_Status = enumDialogStatus.ePrevious

    End Sub

    Public Property Status() As enumDialogStatus

        Get
            Status = Me.m_Status
        End Get

        Set(ByVal Status As enumDialogStatus)
            Me.m_Status = Status
        End Set

    End Property

    Private Sub mnuFileOpen_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub SetDataToGridEdit()

        ' Load(i) brings record i into ykrd, zkrd and diam, which are read as millimetre numbers
        ' through nummm.
        For i As Short = 0 To cyraDex.Construction.ArmeringsAreaYZ.antal - 1

            cyraDex.Construction.ArmeringsAreaYZ.Load(i)

            With Me.GridEdit

                For j As Short = 0 To .NumberOfCols - 1

                    .CurrentRow = i
                    .CurrentCol = j

                    ' The column index picks the field: 0 is y, 1 is z, 2 is the diameter.
                    Select Case j

                        Case 0
                            .Num = cyraDex.Construction.ArmeringsAreaYZ.ykrd.nummm
                        Case 1
                            .Num = cyraDex.Construction.ArmeringsAreaYZ.zkrd.nummm
                        Case 2
                            .Num = cyraDex.Construction.ArmeringsAreaYZ.diam.nummm
                    End Select

                Next

            End With

        Next

    End Sub

    Private Sub GetDataFromGrid()

        Dim i As Short = 0

        ' Reading stops at the first row that eof reports, so that row's index becomes the row
        ' count. For example, three filled rows give antal 3.
        Do While Not Me.GridEdit.eof(i)

            Me.GridEdit.CurrentRow = i

            For j As Short = 0 To Me.GridEdit.NumberOfCols - 1

                Me.GridEdit.CurrentCol = j

                Select Case j

                    Case 0
                        ' Values are written through txtmm, although SetDataToGridEdit reads them
                        ' through nummm.
                        cyraDex.Construction.ArmeringsAreaYZ.ykrd.txtmm = Me.GridEdit.Num
                    Case 1
                        cyraDex.Construction.ArmeringsAreaYZ.zkrd.txtmm = Me.GridEdit.Num
                    Case 2
                        cyraDex.Construction.ArmeringsAreaYZ.diam.txtmm = Me.GridEdit.Num
                End Select

            Next

            cyraDex.Construction.ArmeringsAreaYZ.Save(i)

            i += 1

        Loop

        ' Resetting the count drops any stored rows beyond the last grid row that was read.
        cyraDex.Construction.ArmeringsAreaYZ.antal = i

        cyraDex.Construction.ArmeringsAreaYZ.eof()

        ' Runs only after the count and eof are updated.
        Call cyraDex.Construction.ArmeringsAreaYZ.SetIndataParam()

    End Sub

End Class
