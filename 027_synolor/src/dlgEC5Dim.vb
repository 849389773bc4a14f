''' <summary>
''' Edits a timber section held in Tra and shows its capacity checks in a read-only result grid.
''' Load sets the row labels, grid columns, combo lists and tooltips. Shown picks the visible rows,
''' writes the inputs, lays out the grid with SkrivTab and fills it with SkrivResultat; SkrivTab
''' must run first because it fills RowId. Validating handlers copy each edited control back into
''' Tra. Height buttons, the mouse wheel and the beam-dimension dialog change Tra and then rerun the
''' analysis through btnReCalc_Click. OK and Back hide the form and set Status, which Shown sets to
''' eBreak.
''' </summary>
Public Class dlgEc5Dim

    ''' <summary>
    ''' Indexes Visa, RowId, szText and Linje in the row order set in Load. SkrivTab and
    ''' SkrivResultat loop from eNEd to efP1KN, so the member count must equal AntalRader.
    ''' </summary>
    Private Enum enumVisa
        eNEd
        eMyEd
        eMzEd
        eUtnGrd
        eVRd
        eDef
        efP1KN
    End Enum
    Const AntalRader As Short = 7

    ''' <summary>
    ''' Grid row of each logical row, filled by SkrivTab and valid only where Visa is true. Spacers
    ''' shift it: with all rows visible N, My and Mz get rows 0 to 2, and interaction, shear,
    ''' deflection and vibration get rows 4, 6, 8 and 10.
    ''' </summary>
    Dim RowId(AntalRader - 1) As Short
    ''' <summary>
    ''' All rows start visible in Load; Shown then takes the deflection and vibration rows from the
    ''' Construction settings.
    ''' </summary>
    Dim Visa(AntalRader - 1) As Boolean

    ''' <summary>
    ''' Built up in SkrivTab, first as the grid height and then as the form height.
    ''' </summary>
    Dim m_Height As Short
    ''' <summary>
    ''' Designer height of the grid, taken in Load before any row is resized; SkrivTab resizes the
    ''' grid only when its computed height differs.
    ''' </summary>
    Dim m_HeightStart As Short

    ''' <summary>
    ''' Sum of the column widths: 50+50+30+40+35+70 = 275.
    ''' </summary>
    Dim m_Width As Short
    Dim szText(AntalRader - 1) As String
    Dim Linje(AntalRader - 1) As Boolean 'True = tom rad
    Dim m_Status As enumDialogStatus

  Dim ToolTipText As New ToolTip
    Public Property Tra As clsEc5_Section
    Private Sub dlgEc5Dim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Linje True makes SkrivTab put a 5-pixel spacer row above that row, here for rows 3 to 6.
        szText(0) = "Normalkraft N" : Linje(0) = False
        szText(1) = "Böjmoment   My" : Linje(1) = False
        szText(2) = "Böjmoment   Mz" : Linje(2) = False
        szText(3) = "Interaktion" : Linje(3) = True
        szText(4) = "Tvärkraft   V" : Linje(4) = True
        szText(5) = "Nedböjning" : Linje(5) = True
        szText(6) = "Svikt" : Linje(6) = True
        Dim ic As Short
        For ic = 0 To AntalRader - 1
            Visa(ic) = True

        Next ic

        m_HeightStart = gridResultat.Height

        With gridResultat
            ' 20 rows leaves room for the most SkrivTab uses (11 with all rows visible); SkrivTab
            ' then trims the count.
            .RowCount = 20
            .ColumnCount = 6

            .ReadOnly = True
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .ScrollBars = ScrollBars.None
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
            .Columns(0).HeaderCell.Value = "E"
            .Columns(1).HeaderCell.Value = "R"
            .Columns(2).HeaderCell.Value = "k"
            .Columns(3).HeaderCell.Value = "E\R"
            ' Column 4 has no header and holds the limit text, such as "< 1.0".
            .Columns(5).HeaderCell.Value = "Ekvation"

            .Columns(0).Width = 50
            .Columns(1).Width = 50
            .Columns(2).Width = 30
            .Columns(3).Width = 40
            .Columns(4).Width = 35
            .Columns(5).Width = 70

        End With

          m_Width = 0
          ' Besides summing widths, this loop turns off sorting so that clicking a header cannot
          ' reorder the result rows.
          For ic = 0 To gridResultat.ColumnCount - 1
            m_Width = m_Width + gridResultat.Columns(ic).Width
            gridResultat.Columns(ic).SortMode = DataGridViewColumnSortMode.NotSortable
          Next

        cmbKlimatklass.Items.Clear()
        ' Items are inserted at their own index, so a combo's SelectedIndex matches the Tra list
        ' index that the Validating handlers write back.
        For ic = 0 To Tra.Klimatklass.Antal - 1
            cmbKlimatklass.Items.Insert(ic, Tra.Klimatklass(ic))
        Next


        cmbMaterial.Items.Clear()
        For ic = 0 To Tra.Material.Antal - 1
            cmbMaterial.Items.Insert(ic, Tra.Material(ic))
        Next

        ToolTipText.AutomaticDelay = 250
        ToolTipText.SetToolTip(btnOkaHojd, "Öka dimensionen")
        ToolTipText.SetToolTip(btnMinskaHojd, "Minska dimensionen")
        ToolTipText.SetToolTip(chkExponerad, Tra.ExponeradToolTipText)
        ToolTipText.SetToolTip(edtL1Ok, "Avstånd mellan punkter där tryckt fläns är stagad")
        ToolTipText.SetToolTip(edtL1Uk, "Avstånd mellan punkter där tryckt fläns är stagad")
        ToolTipText.SetToolTip(cmbMaterial, Tra.MaterialToolTipText)
    End Sub

    Private Sub dlgEc5Dim_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Visa(0) = True
        Visa(2) = True
        Visa(4) = True

        ' Only the deflection and vibration rows depend on the Construction settings; the other
        ' rows stay as set in Load.
        Visa(5) = cyraDex.Construction.visaDef
        Visa(6) = cyraDex.Construction.visaEfP1KN
        frameKnacklangd.Visible = cyraDex.Construction.visaKnacklangd
        chkStagadVeka.Checked = Tra.StagadVeka.Value
        chkExponerad.Checked = Tra.Exponerad.Value
        SkrivIndata()
        SkrivTab()
        SkrivResultat()
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        ' eBreak stays in place until OK or Back changes it.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub cmbKlimatklass_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbKlimatklass.Validating

        ' SelectedIndex is copied as it stands, so text that matches no item gives -1.
        Tra.Klimatklass.Index = cmbKlimatklass.SelectedIndex

        ' Always lets focus leave the combo box.
        e.Cancel = False
    End Sub
    Private Sub chkExponerad_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkExponerad.Validating
        Tra.Exponerad.Value = chkExponerad.Checked
        e.Cancel = False
    End Sub
    Private Sub cmbMaterial_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbMaterial.Validating
        Tra.Material.Index = cmbMaterial.SelectedIndex
        e.Cancel = False
    End Sub
    Private Sub edtHojd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtHojd.Validating
        ' The text returned by Validatemm replaces what the user typed; width uses Validatemm too,
        ' and the length fields use Validate.
        edtHojd.Text = Tra.Height.Validatemm(edtHojd.Text, e.Cancel)
    End Sub
    Private Sub edtBredd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBredd.Validating
        edtBredd.Text = Tra.Bredd.Validatemm(edtBredd.Text, e.Cancel)
    End Sub
    ''' <summary>
    ''' Handled on Click, not Validating, so Tra and the visibility of the bracing-distance frame
    ''' change at once.
    ''' </summary>
    Private Sub chkStagadVeka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkStagadVeka.Click
        Tra.StagadVeka.Value = chkStagadVeka.Checked
        SkrivStagning()
    End Sub

    Private Sub edtL1Ok_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtL1Ok.Validating
        edtL1Ok.Text = Tra.Lvok.Validate(edtL1Ok.Text, e.Cancel)
    End Sub

    Private Sub edtL1Uk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtL1Uk.Validating
        edtL1Uk.Text = Tra.Lvuk.Validate(edtL1Uk.Text, e.Cancel)

    End Sub
    Private Sub edtLky_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtLky.Validating
        edtLky.Text = Tra.Lky.Validate(edtLky.Text, e.Cancel)
    End Sub
    Private Sub edtLkz_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtLkz.Validating
        edtLkz.Text = Tra.Lkz.Validate(edtLkz.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' Each height step reruns the analysis straight away.
    ''' </summary>
    Private Sub btnMinskaHojd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMinskaHojd.Click
        Tra.MinskaHojd()
        btnReCalc_Click()
    End Sub
    Private Sub btnOkaHojd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkaHojd.Click
        Tra.OkaHojd()
        btnReCalc_Click()
    End Sub
    ''' <summary>
    ''' Rolling forward (positive Delta) decreases the height; zero or negative Delta increases it.
    ''' </summary>
    Private Sub AndraHojd_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        If e.Delta > 0 Then
            Tra.MinskaHojd()
            btnReCalc_Click()
        Else
            Tra.OkaHojd()
            btnReCalc_Click()
        End If

    End Sub

    ''' <summary>
    ''' Parameterless overload that lets the height handlers and other code recompute without an
    ''' event; it forwards btnReCalc as the sender.
    ''' </summary>
    Public Sub btnReCalc_Click()
        btnReCalc_Click(btnReCalc, New System.EventArgs())
    End Sub
    Private Sub btnReCalc_Click(sender As Object, e As EventArgs) Handles btnReCalc.Click

    ' If CheckModifierad(False) returns False, nothing is refreshed, not even the height text.
    If cyraDex.Construction.CheckModifierad(False) Then
            ' The height text is reread from Tra because OkaHojd and MinskaHojd change the height
            ' outside the text box.
            edtHojd.Text = Tra.Height.txtmm
      cyraDex.Construction.Calculate.Analys()
      SkrivResultat()
    End If
  End Sub
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' Hide keeps the form and its controls alive; Status tells which button closed it.
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBacka.Click
        Me.Hide()

        m_Status = enumDialogStatus.ePrevious

    End Sub
    Public Property Status() As enumDialogStatus
        Get
            Status = m_Status

        End Get

        Set(ByVal Value As enumDialogStatus)
            m_Status = Value

        End Set
    End Property

    Private Sub SkrivTab()
        ' Example with all seven rows visible: 18+10 for the header, plus 7×18, plus 4×5 spacers,
        ' gives 174, more than the designer height of 156.
        Static CellHeigth As Integer = 18
        Dim tabrow As Short

        gridResultat.Rows(0).Height = CellHeigth

      Dim irow As Short
      ' Resetting all rows undoes earlier 5-pixel spacer heights, so the layout can be rebuilt
      ' when the visible rows change.
      For irow = 0 To gridResultat.RowCount - 1
            gridResultat.Rows(irow).Height = gridResultat.Rows(0).Height
        Next
        tabrow = 0
        m_Height = gridResultat.Rows(0).Height + 10 ' Höjd på två rader för start :  Enhet och Krav
        Dim Id As enumVisa
        For Id = enumVisa.eNEd To enumVisa.efP1KN
            ' A hidden row takes no grid row, and its RowId entry is left as it was.
            If Visa(Id) Then
                If Linje(Id) Then
                    gridResultat.Rows(tabrow).Height = 5
                    ' A spacer gets the Control color so it reads as a gap.
                    SetRowColor(tabrow, System.Drawing.SystemColors.Control)
                    m_Height = m_Height + gridResultat.Rows(tabrow).Height
                    tabrow = tabrow + 1
                End If

                gridResultat.Rows(tabrow).HeaderCell.Value = szText(Id)
                RowId(Id) = tabrow
                m_Height = m_Height + gridResultat.Rows(tabrow).Height
                tabrow = tabrow + 1

            End If

        Next Id
        ' 115 is wide enough for the row labels; the 120 added to the width below covers it.
        gridResultat.RowHeadersWidth = 115

        ' The grid takes the height of its rows (scrollbars are off). With deflection and vibration
        ' hidden: 28+5×18+2×5 = 128, so the grid becomes 128 × 395; with all seven rows 174.
        If m_Height <> m_HeightStart Then
            gridResultat.Height = m_Height
            gridResultat.Width = m_Width + 120
        End If
        ' One row more than used is kept, for example 12 rows with all seven visible.
        gridResultat.RowCount = tabrow + 1
        ' From here m_Height becomes the form height: the grid height plus the bottom of edtBredd
        ' plus a 50-pixel margin, with the buttons placed there.
        m_Height = m_Height + edtBredd.Top + edtBredd.Height + 50

        OKButton.Top = m_Height
        btnBacka.Top = m_Height
        btnReCalc.Top = m_Height
        m_Height = m_Height + OKButton.Height + 45


        Me.Height = m_Height

    End Sub
    Private Sub SkrivResultat()
        ' These locals are passed to Tra.Log.Ec_Log_M and Ec_Log_V and then shown.
        Dim NRd As Single, NEd As Single, My_Ed As Single, Mz_Ed As Single, Myrd As Single, Mzrd As Single, kMz As Single, kMy As Single
        Dim VEd As Single, VRd As Single
        Dim kMp As Single
        Dim EqName As String = ""


        Dim Id As enumVisa
        ' Blanks all six cells of every visible row, so a value not rewritten below does not
        ' linger from an earlier run.
        For Id = enumVisa.eNEd To enumVisa.efP1KN

            If Visa(Id) Then

                gridResultat(0, RowId(Id)).Value = ""
                gridResultat(1, RowId(Id)).Value = ""
                gridResultat(2, RowId(Id)).Value = ""
                gridResultat(3, RowId(Id)).Value = ""
                gridResultat(4, RowId(Id)).Value = ""
                gridResultat(5, RowId(Id)).Value = ""
            End If
        Next Id

        Tra.Log.Ec_Log_M(0, NEd, NRd, kMy, My_Ed, Myrd, kMz, Mz_Ed, Mzrd, kMp, EqName, "GMAX")
        If Visa(enumVisa.eNEd) Then
            ' A force of 0.1 or less leaves the row blank; the ratio needs |NRd| above 0.1.
            ' Example: NEd -12.5 and NRd 50 show "-12.50", "50.00" and E\R "0.25".
            If Math.Abs(NEd) > 0.1 Then
                gridResultat(0, RowId(enumVisa.eNEd)).Value = tal2text(NEd)
                gridResultat(1, RowId(enumVisa.eNEd)).Value = tal2text(NRd)
                If Math.Abs(NRd) > 0.1 Then gridResultat(3, RowId(enumVisa.eNEd)).Value = tal2text(Math.Abs(NEd) / NRd)
            End If
        End If
        If Visa(enumVisa.eMyEd) Then
            ' Moments use a smaller cutoff (0.001), and their ratio needs a positive resistance
            ' above 0.1 rather than an absolute value.
            If Math.Abs(My_Ed) > 0.001 Then
                gridResultat(0, RowId(enumVisa.eMyEd)).Value = tal2text(My_Ed)
                gridResultat(1, RowId(enumVisa.eMyEd)).Value = tal2text(Myrd)

                gridResultat(2, RowId(enumVisa.eMyEd)).Value = tal2text(kMy)
                If Myrd > 0.1 Then gridResultat(3, RowId(enumVisa.eMyEd)).Value = tal2text(Math.Abs(My_Ed / Myrd))
            End If
        End If
        If Visa(enumVisa.eMzEd) Then
            If Math.Abs(Mz_Ed) > 0.001 Then
                gridResultat(0, RowId(enumVisa.eMzEd)).Value = tal2text(Mz_Ed)
                gridResultat(1, RowId(enumVisa.eMzEd)).Value = tal2text(Mzrd)
                gridResultat(2, RowId(enumVisa.eMzEd)).Value = tal2text(kMz)
                If Mzrd > 0.1 Then gridResultat(3, RowId(enumVisa.eMzEd)).Value = tal2text(Math.Abs(Mz_Ed / Mzrd))
            End If
        End If

        If Visa(enumVisa.eUtnGrd) Then
            ' The interaction row turns red only above 1.01, so 1.005 stays white; the shear row
            ' below turns red above 1.0.
            gridResultat(3, RowId(enumVisa.eUtnGrd)).Value = tal2text(kMp)
            gridResultat(4, RowId(enumVisa.eUtnGrd)).Value = "<" & tal2text(1.0)
            gridResultat(5, RowId(enumVisa.eUtnGrd)).Value = EqName
            If kMp > 1.01 Then
                SetRowColor(RowId(enumVisa.eUtnGrd), Color.Red)
            Else
                SetRowColor(RowId(enumVisa.eUtnGrd), Color.White)
            End If
        End If

        ' This call's arguments kMp and EqName are the same variables as in the interaction row,
        ' so the shear row shows whatever values they hold after it.
        Tra.Log.Ec_Log_V(0, VEd, VRd, kMp, EqName, "GMAX")

        If Visa(enumVisa.eVRd) Then
            gridResultat(0, RowId(enumVisa.eVRd)).Value = tal2text(VEd)
            gridResultat(1, RowId(enumVisa.eVRd)).Value = tal2text(VRd)
            gridResultat(3, RowId(enumVisa.eVRd)).Value = tal2text(kMp)
            gridResultat(4, RowId(enumVisa.eVRd)).Value = "< 1.0"
            gridResultat(5, RowId(enumVisa.eVRd)).Value = EqName
            If kMp > 1.0 Then
                SetRowColor(RowId(enumVisa.eVRd), Color.Red)
            Else
                SetRowColor(RowId(enumVisa.eVRd), Color.White)
            End If

        End If

        If Visa(enumVisa.eDef) Then
            ' Yellow when the span ratio is below 200, for example L/180.
            gridResultat(0, RowId(enumVisa.eDef)).Value = clsDeflection.mm().ToString("####0") & " mm"
            gridResultat(3, RowId(enumVisa.eDef)).Value = "L/" & clsDeflection.RelValue.ToString("####0")
            If clsDeflection.RelValue < 200.0F Then
                SetRowColor(RowId(enumVisa.eDef), Color.Yellow)
            Else
                SetRowColor(RowId(enumVisa.eDef), Color.White)
            End If
        End If

        If Visa(enumVisa.efP1KN) Then
            ' Tra.u times 1000 is shown in mm; 0.0012 gives "1.20 mm" (white), and anything above
            ' 1.5 mm turns red.
            gridResultat(0, RowId(enumVisa.efP1KN)).Value = tal2text(Tra.u * 1000.0F) & " mm"
            If Tra.u * 1000.0F > 1.5 Then
                SetRowColor(RowId(enumVisa.efP1KN), Color.Red)
            Else
                SetRowColor(RowId(enumVisa.efP1KN), Color.White)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Copies Tra's current values into the input controls, ending with the bracing fields.
    ''' </summary>
    Private Sub SkrivIndata()
        cmbKlimatklass.Text = Tra.Klimatklass.text
        edtHojd.Text = Tra.Height.txtmm
        edtBredd.Text = Tra.Bredd.txtmm
        edtLky.Text = Tra.Lky.txt
        edtLkz.Text = Tra.Lkz.txt
        cmbMaterial.Text = Tra.Material.text
        SkrivStagning()

    End Sub
    Private Sub SkrivStagning()
        edtL1Ok.Text = Tra.Lvok.txt
        edtL1Uk.Text = Tra.Lvuk.txt
        ' The bracing-distance frame is shown only while StagadVeka is True.
        frameStagningsavstand.Visible = Tra.StagadVeka.Value

    End Sub

    Private Function tal2text(ByVal tal As Single) As String
        ' Two decimals and at least one integer digit: 0.5 gives "0.50", 1234.567 gives "1234.57".
        tal2text = tal.ToString("####0.00")
    End Function
    Private Sub SetRowColor(ByVal irow As Short, ByVal lColor As Color)
        Dim ic As Short
        ' Starts at column 1, so column 0 (E) keeps its default background.
        For ic = 1 To gridResultat.ColumnCount - 1
            gridResultat(ic, irow).Style.BackColor = lColor
        Next ic
    End Sub

    Private Sub btnBalkDimension_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBalkDimension.Click
        Dim x As Single
        Dim y As Single

        x = btnBalkDimension.Left
        y = btnBalkDimension.Top
        ' Opens dlgBalkDimensioner at the button's position, then rereads height, width and
        ' material from Tra and recomputes.
        cyraDex.frm.ShowDlgXY(Me, dlgBalkDimensioner, x, y)


        edtHojd.Text = Tra.Height.txtmm
        edtBredd.Text = Tra.Bredd.txtmm
        cmbMaterial.Text = Tra.Material.text
        btnReCalc_Click()

    End Sub

End Class
