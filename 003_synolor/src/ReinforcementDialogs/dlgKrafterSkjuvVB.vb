' Collects a single VEd value per section of the current reinforcement in a one-column editable
' grid. When the form is shown it builds the grid, loads data into it, fills the line selector if
' line options are on, and sets the status to eBreak. Editing a cell, changing line, OK and back
' all first call GetDataFromGrid. OK and back then hide the form and set the status to eNext or
' ePrevious, which the caller reads through Status.
Imports synolor
Namespace Global.ReinforcementDialogs
Public Class dlgKrafterSkjuvVB

    Private m_Status As enumDialogStatus 'Hr sparas hur man lmnar dialogen. Avbryter, next eller previous
    ''' <summary>
    ''' Index into clsLines used to choose the combo text when the form is shown; it starts at 0, so
    ''' the first line is selected.
    ''' </summary>
    Private line As Integer = 0 'Aktuell linje
    Private iAntalRader As Integer 'Antal rader i tabellen


    Private Sub Grid_Init()


        'Init  rutntet
        '*************
        iAntalRader = basCyraDex.cyraDex.Construction.CurrentReinforcment.NoOfSections

        Dim Labels() As String
        Dim CornerLabel As String
        Dim s1() As String = {"VEd"}
        Dim s2() As String = {"VEd"}
        Dim g1 As String = "Section"
        Dim g2 As String = "Snitt"

        ' Only the corner label differs by language; both label arrays hold the same column
        ' header.
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            Labels = s2
            CornerLabel = g2
        Else
            Labels = s1
            CornerLabel = g1
        End If

        With GridEdit
            .CornerLabel = CornerLabel
            .NumberOfCols = 1
            .NumberOfRows = iAntalRader

            Dim i As Short
            ' Labels must hold at least NumberOfCols entries, or Labels(i) goes out of range; with
            ' one column this loop runs once.
            For i = 0 To CShort(.NumberOfCols - 1)
                .CurrentCol = i
                .ColLabel = Labels(i)
                .ControlTyp = enumControlTyp.eEdittal
            Next

            .SetRowLabels()
            .SetRowHeight(18)
            .Adjust(20)
            .SetFrmSize(Me, btnBacka, OKButton, 12)
        End With
    End Sub 'Grid_init

    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit
        GetDataFromGrid()
    End Sub

    Private Sub dlgKrafterSkjuvVB_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown

        Grid_Init()

        SetDataToGridEdit()

        ' Lgger till linjer i combon
        cmbLinjeVal.Visible = basCyraDex.bOptionLinjer
        ' The combo is filled only when line options are on; otherwise it is hidden.
        If basCyraDex.bOptionLinjer Then
            cmbLinjeVal.Items.Clear()
            For i As Short = 0 To CShort(clsLines.Count - 1)
                cmbLinjeVal.Items.Add(clsLines.desc(i))
            Next
            cmbLinjeVal.Text = clsLines.desc(line)
        End If


        ' * Ok och backa
        basCyraDex.cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)

        'Init of variable to return result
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
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    Private Sub cmbLinjeVal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLinjeVal.SelectedIndexChanged
        'Rutinen anropas vid ndring av vald linje. Det r bara att anropa de rutiner som krvs fr att uppdatera
        'gridtabellen med relevanta data. Sker vid ett linjebyte

        'Spara 
        GetDataFromGrid()

        ' Hmta
        SetDataToGridEdit()

    End Sub

    Private Sub mnuFileOpen_Click()

        Dim sPath As String

        sPath = ""
        If sPath = Nothing Then Exit Sub

        SetDataToGridEdit()


    End Sub


    Private Sub SetDataToGridEdit()

    End Sub
    Private Sub GetDataFromGrid()

    End Sub
End Class
End Namespace
