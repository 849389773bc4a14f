''' <summary>
''' Shows the stored rows of basCyraDex.cyraDex.Construction.Laster, each a type plus five force and
''' moment values, in an editable grid and writes them back. Grid_Init builds a type combo column
''' from the Lasttyp list plus five numeric columns. On Shown the grid is rebuilt, filled row by row
''' through Laster.Load, and the status reset to eBreak. Either button copies every grid row back
''' through Laster.Save, hides the dialog and records eNext or ePrevious, which the Status property
''' exposes.
''' </summary>
Public Class dlgLaster
#Region "Global variables"
    ''' <summary>
    ''' Stays eBreak unless one of the two buttons is clicked, so closing the dialog any other way
    ''' reports eBreak.
    ''' </summary>
    Private m_Status As enumDialogStatus
    Private lasttypComboBoxes As System.Windows.Forms.DataGridViewComboBoxColumn
    ''' <summary>
    ''' Holds the Lasttyp names in index order; both SetDataToGridEdit and GetDataFromGrid convert
    ''' between a type index and its combo text through it, so Grid_Init must fill it before either
    ''' runs.
    ''' </summary>
    Private sz(5) As String
#End Region

#Region "Form events"
#Region "Form_Load"
    Private Sub dlgLaster_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Grid_Init()
    End Sub

#End Region
#Region "Grid_Init"
    Private Sub Grid_Init()
        Dim koltxt() As String = {"Stadie", "PxEd", "PyEd", "PzEd", "MxEd", "MyEd"}
        Dim colunit() As String = {"", "kN", "kN", "kN", "kNm", "kNm"}
        With Me.GridEdit
            .CornerLabel = "Last"
            ' NumberOfCols is set to 0 before the combo column is added and to 6 after it; the
            ' loops below treat column 0 as the type combo and columns 1 to 5 as numbers.
            Me.GridEdit.NumberOfCols = 0
            lasttypComboBoxes = New DataGridViewComboBoxColumn()
            lasttypComboBoxes.HeaderText = "Nr_Typ_Insp_Bx_Längd"
            lasttypComboBoxes.Name = "cmb"
            ' sz gets exactly Lasttyp.Antal entries, so position i matches Lasttyp.Item(i) and the
            ' value kept in Lasttyp.Index.
            ReDim sz(basCyraDex.cyraDex.Construction.Laster.Lasttyp.Antal - 1)
            For i As Int16 = 0 To basCyraDex.cyraDex.Construction.Laster.Lasttyp.Antal - 1
                sz(i) = basCyraDex.cyraDex.Construction.Laster.Lasttyp.Item(i)
            Next
            lasttypComboBoxes.Items.AddRange(sz)
            Me.GridEdit.Columns.Add(lasttypComboBoxes)

            .NumberOfCols = 6
            .NumberOfRows = 20

            ' koltxt has six labels, so this loop relies on NumberOfCols staying 6; numeric cells
            ' accept -99999.9 to 99999.9 and show one decimal.
            For kol As Int16 = 0 To Me.GridEdit.NumberOfCols - 1
                .CurrentCol = kol
                .ColLabel = koltxt(kol)
                Select Case kol
                    Case 0
                        .ControlTyp = enumControlTyp.eEditCombo
                        .ColAlign = DataGridViewContentAlignment.MiddleLeft
                    Case Else
                        .ControlTyp = enumControlTyp.eEdittal
                        .ColMinTal = -99999.9
                        .ColMaxTal = 99999.9
                        .ColFormat = "####0.0"
                End Select
 
            Next

            ' Column 0 gets no tooltip; columns 1 to 5 state the sign convention of each value.
            For i As Int16 = 0 To .NumberOfCols - 1
                .CurrentCol = i
                Select Case i
                    Case 1
                        .ToolTip = "Horisontell kraft i x-riktningen, positiv åt höger"
                    Case 2
                        .ToolTip = "Horisontell kraft i y-riktningen, positiv ut ur planet"
                    Case 3
                        .ToolTip = "Vertikal kraft i z-riktningen, positiv nedåt"
                    Case 4
                        .ToolTip = "Moment kring x-axeln"
                    Case 5
                        .ToolTip = "Moment kring y-axeln"

                End Select
            Next

            .Adjust(20)
            .SetRowLabels()
            .SetRowHeight(18)
            .SetFrmSize(Me, btnBacka, OKButton, 12)
        End With

    End Sub
#End Region
#Region "frmLaster_Shown"
    ''' <summary>
    ''' Grid_Init runs again here after the Load event, so sz is rebuilt from the current Lasttyp
    ''' list before SetDataToGridEdit looks names up in it; the status is reset to eBreak each time
    ''' the dialog is shown.
    ''' </summary>
    Private Sub dlgLaster_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Grid_Init()
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        SetDataToGridEdit()
        m_Status = enumDialogStatus.eBreak
    End Sub
#End Region
    ''' <summary>
    ''' OK and Backa both save the grid first and differ only in the status they leave.
    ''' </summary>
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
#End Region

#Region "Form properties"

#Region "Status"
    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property
#End Region

#End Region


#Region "SetDataToGridEdit"
    ''' <summary>
    ''' Load(i) makes item i current in Laster, then its Lasttyp.Index is shown as the matching sz
    ''' name, so that index must lie within sz, and its five values fill columns 1 to 5.
    ''' </summary>
    Private Sub SetDataToGridEdit()

        Dim i As Int16
        Dim j As Int16

        For i = 0 To basCyraDex.cyraDex.Construction.Laster.Antal - 1
            basCyraDex.cyraDex.Construction.Laster.Load(i)
            With Me.GridEdit
                .CurrentRow = i
                For j = 0 To Me.GridEdit.NumberOfCols - 1
                    .CurrentCol = j
                    Select Case j
                        Case 0
                            .Txt = sz(basCyraDex.cyraDex.Construction.Laster.Lasttyp.Index)
                        Case 1
                            .Num = basCyraDex.cyraDex.Construction.Laster.Spxd.num
                        Case 2
                            .Num = basCyraDex.cyraDex.Construction.Laster.Spyd.num
                        Case 3
                            .Num = basCyraDex.cyraDex.Construction.Laster.Spzd.num
                        Case 4
                            .Num = basCyraDex.cyraDex.Construction.Laster.Smxd.num
                        Case 5
                            .Num = basCyraDex.cyraDex.Construction.Laster.Smyd.num

                    End Select
                Next
            End With
        Next i
    End Sub
#End Region

#Region "GetDataFromGrid"

    ''' <summary>
    ''' Walks rows from 0 until eof(i) reports the end, saving each row as item i, then stores the
    ''' number of rows saved in Antal and calls SetEof.
    ''' </summary>
    Private Sub GetDataFromGrid()
        Dim i As Int16, j As Int16
        Dim antal As Int16
        Dim ert As Int16
        i = 0
        antal = 0
        With Me.GridEdit
            Do While Not .eof(i)
                .CurrentRow = i
                For j = 0 To Me.GridEdit.NumberOfCols - 1
                    .CurrentCol = j
                    Select Case j
                        Case 0
                            ' Matching is case-insensitive and scans all of sz, so with duplicate
                            ' names the last match wins; if nothing matches, Lasttyp.Index keeps
                            ' the value it already had, such as the previous row's type.
                            For ert = 0 To UBound(sz)
                                If StrComp(sz(ert), .Txt, vbTextCompare) = 0 Then
                                    basCyraDex.cyraDex.Construction.Laster.Lasttyp.Index = ert
                                End If
                            Next

                        Case 1
                            basCyraDex.cyraDex.Construction.Laster.Spxd.num = .Num
                        Case 2
                            basCyraDex.cyraDex.Construction.Laster.Spyd.num = .Num
                        Case 3
                            basCyraDex.cyraDex.Construction.Laster.Spzd.num = .Num
                        Case 4
                            basCyraDex.cyraDex.Construction.Laster.Smxd.num = .Num
                        Case 5
                            basCyraDex.cyraDex.Construction.Laster.Smyd.num = .Num
                    End Select
                Next j
                ' Save(i) runs only after all six columns are copied, so item i gets this row's
                ' values together.
                basCyraDex.cyraDex.Construction.Laster.Save(i)
                antal = antal + 1
                i = i + 1
            Loop
        End With
        basCyraDex.cyraDex.Construction.Laster.Antal = antal
        basCyraDex.cyraDex.Construction.Laster.SetEof()

    End Sub

#End Region

End Class
