''' <summary>
''' Dialog for editing section forces, shown as a grid with one row per section and four columns:
''' NEd, MEd, VEd and VpEd. When the form is shown it builds the grid sized from force, fills it
''' from the current line of force, and optionally fills a combo of lines for switching. Edits go
''' back into force when a cell edit ends, when the line changes, and on OK or Back. The dialog
''' hides rather than closes, so the caller can read Status to learn which button was used.
''' </summary>
Public Class dlgKrafterSkjuv
    Dim m_Status As enumDialogStatus
    ''' <summary>
    ''' Index into clsLines used only to pick the combo's initial text; it stays 0 here.
    ''' </summary>
    Dim line As Integer = 0
    Dim iAntalRader As Integer
    ''' <summary>
    ''' Must be assigned before the form is shown, because the Shown handler reads it.
    ''' </summary>
    Public force As clsSectionShearForce_bas

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub Grid_Init()
        Dim text As String
        ' The grid is sized to the largest row count, not the count of the current line. Lines
        ' with fewer rows leave the extra rows unfilled.
        iAntalRader = force.MaxCount
        Dim label() As String = {"NEd", "MEd", "VEd", "VpEd"}
        Dim SectionEng As String = "Section"
        Dim SectionSwe As String = "Snitt"

        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            text = SectionSwe
        Else
            text = SectionEng
        End If

        With GridEdit
            .CornerLabel = text
            .NumberOfCols = 4
            .NumberOfRows = iAntalRader
            Dim I As Int16

            For I = 0 To .NumberOfCols - 1
                .CurrentCol = I
                .ColLabel = label(I)
                .ControlTyp = enumControlTyp.eEdittal
                .ColMinTal = force.NEd.MinTal
                .ColMaxTal = force.NEd.MaxTal
                .ColFormat = force.NEd.FormatTal
            Next I

            .SetRowLabels()
            .SetRowHeight(18)
            ' The grid and its buttons are laid out first, then everything is moved down 30 pixels
            ' and the form grows by the same amount. This leaves room above the grid for the line
            ' combo.
            .Adjust(20)
            .SetFrmSize(Me, btnBacka, OKButton, 12)
            .Top += 30
            Me.Height += 30
            btnBacka.Top += 30
            OKButton.Top += 30
        End With
    End Sub

    Private Sub GridEdit_CellEndEdit(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridEdit.CellEndEdit
        GetDataFromGrid()
    End Sub
    Private Sub dlgKrafterSkjuvBro11_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The grid must exist before SetDataToGridEdit writes into it.
        Grid_Init()
        Me.Text = force.Desc
        SetDataToGridEdit()

        cmbLinjeVal.Visible = bOptionLinjer
        If bOptionLinjer Then
            cmbLinjeVal.Items.Clear()
            Dim I As Int16
            For I = 0 To clsLines.Count - 1
                cmbLinjeVal.Items.Add(clsLines.desc(I))
            Next
            cmbLinjeVal.Text = clsLines.desc(line)
        End If

        cyraDex.frm.SetOkAndBackaButton(Me.OKButton, btnBacka, Nothing)
        ' Starts as eBreak, so closing the form any way other than OK or Back reports a break to
        ' the caller.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        GetDataFromGrid()
        Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        GetDataFromGrid()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Public Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    Private Sub cmbLinjeVal_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLinjeVal.SelectedIndexChanged
        ' The grid is saved into the old line before force.Line changes. Otherwise edits would be
        ' written into the newly chosen line.
        GetDataFromGrid()
        force.Line = cmbLinjeVal.SelectedIndex
        GridEdit.Clear()
        SetDataToGridEdit()
    End Sub

    Private Sub mnuFileOpen_Click()
        Dim filename As String = ""
        If filename <> vbNullString Then
            SetDataToGridEdit()
        End If
    End Sub

    Private Sub SetDataToGridEdit()
        Dim I As Int16
        ' For example, if count returns 3 for the current line, rows 0 to 2 are filled. Load(I)
        ' puts row I's values into NEd, MEd, VEd and VpEd, which the inner loop then copies into
        ' columns 0 to 3.
        For I = 0 To force.count(force.Line) - 1
            force.Load(I)
            With GridEdit
                Dim K As Int16
                For K = 0 To .NumberOfCols - 1
                    .CurrentRow = I
                    .CurrentCol = K
                    Select Case K
                        Case 0
                            .Num = force.NEd.num
                        Case 1
                            .Num = force.MEd.num
                        Case 2
                            .Num = force.VEd.num
                        Case 3
                            .Num = force.VpEd.num
                    End Select
                Next
            End With
        Next
    End Sub

    Private Sub GetDataFromGrid()
        Dim I As Int16
        With GridEdit
            While Not .eof(I)
                Dim K As Int16
                For K = 0 To .NumberOfCols - 1
                    .CurrentCol = K
                    Select Case K
                        Case 0
                            force.NEd.num = .Num
                        Case 1
                            force.MEd.num = .Num
                        Case 2
                            force.VEd.num = .Num
                        Case 3
                            force.VpEd.num = .Num
                    End Select
                Next
                force.Save(I)
                I = I + 1
            End While
        End With
    End Sub

End Class
