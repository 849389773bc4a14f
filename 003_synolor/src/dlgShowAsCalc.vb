''' <summary>
''' A dialog for choosing which shapes of a geometry are shown, the view plane, the bending or shear
''' reinforcement view, four ULS/SLS check flags and an amount step, writing the choices back into
''' Geometry. Geometry must be assigned before the form loads, since Load and Shown read it. Shown
''' fills the shape list and the colour legend and sets the radio buttons, then SetFields copies the
''' flags and step text. OK stores the flags, shape display and plane, then hides with Status eNext;
''' Back hides with ePrevious. Reinforcement radio changes write to Geometry at once.
''' </summary>
Public Class dlgShowAsCalc
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Records which button closed the dialog, so the caller can read it through Status after Hide.
    ''' </summary>
    Private m_Status As enumDialogStatus

    Public Property Geometry As clsGeometry

    Private Sub dlgShowAsCalc_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFields()
    End Sub

    Private Sub dlgShowAsCalc_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        listShapes.Items.Clear()
        Dim i As Integer = 0
        ' Offsets end up as 40, 40, 70, 100, 130: five, one per tab character in each shape row.
        listShapes.UseCustomTabOffsets = True
        Me.listShapes.CustomTabOffsets.Clear()
        Me.listShapes.CustomTabOffsets.Add(40)
        For j = 0 To 3
            Me.listShapes.CustomTabOffsets.Add(40 + j * 30)
        Next
        For Each shape In Geometry.Shapes.List
            ' Row columns are colour, line count and four corner nodes, so each shape needs at
            ' least four CornerNodes.
            Dim str As String = shape.ColorDesc & Chr(9) & shape.Lines.Count.ToString _
            & Chr(9) & shape.CornerNodes(0).ToString & Chr(9) & shape.CornerNodes(1).ToString _
            & Chr(9) & shape.CornerNodes(2).ToString & Chr(9) & shape.CornerNodes(3).ToString


            listShapes.Items.Add(str)
            If shape.Display Then
                ' i follows the item index, so shapes already displayed start selected and survive
                ' OK unless deselected.
                listShapes.SetSelected(i, True)
            End If
            i = i + 1
        Next shape

        ListBox1.Items.Clear()
        ' Each legend row spans the previous bound to the current one, starting at 0. With Legend
        ' {10, 25} the rows read "0 - 10" and "10 - 25". Legend needs at least as many entries as
        ' Colourmap.
        Dim legend As Single = 0.0
        Me.ListBox1.UseCustomTabOffsets = True
        Me.ListBox1.CustomTabOffsets.Clear()
        Me.ListBox1.CustomTabOffsets.Add(24)
        Me.ListBox1.CustomTabOffsets.Add(32)
        Me.ListBox1.CustomTabOffsets.Add(55)
        For j = 0 To Geometry.Colourmap.Count - 1
            Dim str = clsColour.GetColourName(Geometry.Colourmap(j))
            str = legend.ToString("0") & Chr(9) & "-" & Chr(9) & Geometry.Legend(j).ToString("0") & Chr(9) & str
            ListBox1.Items.Add(str)
            legend = Geometry.Legend(j)
        Next

        rbtnxy.Checked = (Geometry.Shapes.ViewGeometry = enumViewGeometry.xy)
        rbtnxz.Checked = (Geometry.Shapes.ViewGeometry = enumViewGeometry.xz)
        rbtnyz.Checked = (Geometry.Shapes.ViewGeometry = enumViewGeometry.yz)

        rbtnBending.Checked = (Geometry.Shapes.ViewReinforcement = enumViewReinforcement.Bending)
        rbtnShear.Checked = (Geometry.Shapes.ViewReinforcement = enumViewReinforcement.Shear)

        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)

        ' Repeated after the radio buttons are set, so the step text matches the restored
        ' reinforcement view.
        SetFields()
    End Sub
    Sub SetFields()
        chkULSBending_max.Checked = Geometry.ifULSBendingMax.Value
        chkULSBending_min.Checked = Geometry.ifULSBendingMin.Value
        chkSLSCrackWidth_max.Checked = Geometry.ifSLSCrackWidthmax.Value
        chkSLSCrackWidth_min.Checked = Geometry.ifSLSCrackWidthmin.Value
        SetFieldsAmount()
    End Sub

    Sub SetFieldsAmount()
        ' Any other view value only trips the assert in debug builds and leaves the text as it
        ' was.
        Select Case Geometry.Shapes.ViewReinforcement
            Case enumViewReinforcement.Bending
                edtAmountStep.Text = Geometry.AmountStep_bending.num
            Case enumViewReinforcement.Shear
                edtAmountStep.Text = Geometry.AmountStep_shear.num
            Case Else
                Debug.Assert(False)
        End Select
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        Geometry.ifULSBendingMax.Value = chkULSBending_max.Checked
        Geometry.ifULSBendingMin.Value = chkULSBending_min.Checked
        Geometry.ifSLSCrackWidthmax.Value = chkSLSCrackWidth_max.Checked
        Geometry.ifSLSCrackWidthmin.Value = chkSLSCrackWidth_min.Checked

        Dim i As Integer

        ' Every shape is cleared first, then only the selected rows are set back to displayed;
        ' each is read out, changed and written back by index.
        For i = 0 To cyraDex.Construction.Geometry.Shapes.List.Count - 1
            Dim shape As StructShape
            shape = Geometry.Shapes.List(i)
            shape.Display = False
            Geometry.Shapes.List(i) = shape
        Next

        For Each itm In listShapes.SelectedIndices
            Dim shape As StructShape
            shape = Geometry.Shapes.List(CInt(itm))
            shape.Display = True
            Geometry.Shapes.List(CInt(itm)) = shape
        Next

        ' If no plane button is checked, ViewGeometry keeps its previous value.
        If rbtnxy.Checked Then
            Geometry.Shapes.ViewGeometry = enumViewGeometry.xy
        ElseIf rbtnxz.Checked Then
            Geometry.Shapes.ViewGeometry = enumViewGeometry.xz
        ElseIf rbtnyz.Checked Then
            Geometry.Shapes.ViewGeometry = enumViewGeometry.yz
        End If

        ' Hide keeps the form object alive, so its Status stays readable by the caller.
        Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal enmDialogStatus As enumDialogStatus)
            m_Status = enmDialogStatus
        End Set
    End Property

    Private Sub btnBending_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnBending.CheckedChanged
        ' Takes effect on Geometry immediately, before OK or Back is pressed.
        Geometry.Shapes.ViewReinforcement = enumViewReinforcement.Bending
        SetFieldsAmount()
        Enable()
    End Sub

    Private Sub btnShear_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnShear.CheckedChanged
        Geometry.Shapes.ViewReinforcement = enumViewReinforcement.Shear
        SetFieldsAmount()
        Enable()
    End Sub

    Sub Enable()
        Dim bBending As Boolean
        Dim bShear As Boolean
        ' Only the bending view enables the four check boxes.
        bBending = (Geometry.Shapes.ViewReinforcement = enumViewReinforcement.Bending)
        bShear = (Geometry.Shapes.ViewReinforcement = enumViewReinforcement.Shear)

        chkULSBending_max.Enabled = bBending
        chkULSBending_min.Enabled = bBending
        chkSLSCrackWidth_max.Enabled = bBending
        chkSLSCrackWidth_min.Enabled = bBending
    End Sub

    Private Sub edtAmountStep_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtAmountStep.Validating

        Select Case Geometry.Shapes.ViewReinforcement
            Case enumViewReinforcement.Bending
                ' Validate gets e.Cancel so it can keep focus in the box on bad input; its
                ' returned text replaces the entry.
                edtAmountStep.Text = Geometry.AmountStep_bending.Validate(edtAmountStep.Text, e.Cancel)
            Case enumViewReinforcement.Shear
                edtAmountStep.Text = Geometry.AmountStep_shear.Validate(edtAmountStep.Text, e.Cancel)
            Case Else
                Debug.Assert(False)
        End Select

    End Sub
End Class
