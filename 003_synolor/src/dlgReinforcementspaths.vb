' Edits the reinforcement paths held by the shared construction object. Each line is listed in
' four multi-select lists (ULS bending, SLS, ULS shear, fatigue), and each path is listed in
' listPaths. skriv copies the current path into the controls, and Save copies the controls back.
' Switching paths or adding one saves first, then updates CurrentReinforcmentid and
' CurrentReinforcment together and calls skriv again. OK saves, hides the form and sets the status
' to eNext, while Back hides it with ePrevious without saving, and the caller reads the result
' through Status.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Public Class dlgReinforcementspaths
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Records which button closed the dialog. Only the OK and Back handlers or the Status setter
    ''' change it.
    ''' </summary>
    Private m_Status As enumDialogStatus
    Private LineId As New List(Of Integer)
    Private ToolTipText As New System.Windows.Forms.ToolTip

    Private Sub dlgReinforcementspaths_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTipText.SetToolTip(rbtnBendingMax, "Maximum reinforcement curve")
        ToolTipText.SetToolTip(rbtnBendingAverage, "Average reinforcement curve")
        ToolTipText.SetToolTip(rbtnShearMax, "Maximum shear curve")
        ToolTipText.SetToolTip(rbtnShearAverage, "Average shear curve")
        ToolTipText.SetToolTip(frameEdited, "User has edited the reinforcement, no generation occurs ")
        ToolTipText.SetToolTip(chkBendingEdited, "Rebar detailing is edited")
        ToolTipText.SetToolTip(chkShearEdited, "Stirrups detailing is edited")
        ToolTipText.SetToolTip(chkShearResultant, "Shear resultant is calculated")
    End Sub

    Private Sub dlgReinforcementspaths_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim i, j As Integer
        Dim txt As String

        listULSBending.Items.Clear()
        listSLS.Items.Clear()
        listULSShear.Items.Clear()
        listFatigue.Items.Clear()

        LineId.Clear()

        ' Line i becomes item i in each of the four lists, so a list index equals a line index.
        ' skriv and Save both rely on this mapping when they move line ids to and from the lists.
        For i = 0 To clsLines.Count - 1
            txt = "Line " + clsLines.desc(i)
            listULSBending.Items.Add(txt)
            listSLS.Items.Add(txt)
            listULSShear.Items.Add(txt)
            listFatigue.Items.Add(txt)
            LineId.Add(i)
        Next

        listPaths.Items.Clear()
        j = 0
        For Each path In cyraDex.Construction.ListOfReinforcement
            ' A path with an empty description is named after its position and keeps that name.
            ' For example, a blank third path becomes "Path 2".
            If path.Desc = vbNullString Then path.Desc = "Path " + j.ToString
            listPaths.Items.Add(path.Desc)
            j = j + 1
        Next
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        ' Setting the index here raises SelectedIndexChanged, but the handler does nothing when
        ' the index already equals CurrentReinforcmentid. That is why skriv is called explicitly.
        listPaths.SelectedIndex = cyraDex.Construction.CurrentReinforcmentid
        skriv()
    End Sub

    Sub skriv()
        Dim x As clsReinforcment = cyraDex.Construction.CurrentReinforcment
        With x
            rbtnBendingMax.Checked = .ifBendingMax.Value
            rbtnBendingAverage.Checked = .ifBendingAverage.Value
            rbtnShearMax.Checked = .ifShearMax.Value
            rbtnShearAverage.Checked = .ifShearAverage.Value
            chkBendingEdited.Checked = .AsBending.BendingList.omEdited.Value
            chkShearEdited.Checked = .AsShear.Data.omEdited.Value
            chkShearResultant.Checked = .ifShearResultant.Value
            Dim i As Integer
            ' SetSelected(id, True) only adds to a multi-select list, so the previous path's
            ' selections are cleared first. Otherwise they would mix with the new path's
            ' selections.
            For i = 0 To clsLines.Count - 1
                listULSBending.SetSelected(i, False)
                listSLS.SetSelected(i, False)
                listULSShear.SetSelected(i, False)
                listFatigue.SetSelected(i, False)
            Next
            For Each id In .Lines.ULSBending
                listULSBending.SetSelected(id, True)
            Next
            For Each id In .Lines.ULSShear
                listULSShear.SetSelected(id, True)
            Next
            For Each id In .Lines.SLSBending
                listSLS.SetSelected(id, True)
            Next
            For Each id In .Lines.Fatigue
                listFatigue.SetSelected(id, True)
            Next
            edtPath.Text = .Desc
        End With
        x = Nothing
    End Sub


    ''' <summary>
    ''' Save runs before hiding, so the caller sees the current path already updated when it reads
    ''' eNext.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Save()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property


    ''' <summary>
    ''' Runs when focus leaves the text box and renames both the current path and its list entry. It
    ''' needs a selection in listPaths, because an index of -1 would fail on Items.
    ''' </summary>
    Private Sub edtPath_Validating(sender As Object, e As CancelEventArgs) Handles edtPath.Validating
        cyraDex.Construction.CurrentReinforcment.Desc = edtPath.Text
        listPaths.Items(listPaths.SelectedIndex) = edtPath.Text
    End Sub

    Private Sub listPaths_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listPaths.SelectedIndexChanged
        ' The id comparison keeps a reselection of the current path, or a selection set by btnAdd
        ' after the id was updated, from saving and reloading a second time.
        If listPaths.SelectedIndex <> -1 And cyraDex.Construction.CurrentReinforcmentid <> listPaths.SelectedIndex Then
            Save()
            cyraDex.Construction.CurrentReinforcmentid = listPaths.SelectedIndex
            cyraDex.Construction.CurrentReinforcment = cyraDex.Construction.ListOfReinforcement(cyraDex.Construction.CurrentReinforcmentid)
            skriv()
        End If

    End Sub

    Private Sub Save()
        Dim x As clsReinforcment = cyraDex.Construction.CurrentReinforcment
        x.ifBendingMax.Value = rbtnBendingMax.Checked
        x.ifBendingAverage.Value = rbtnBendingAverage.Checked
        x.ifShearMax.Value = rbtnShearMax.Checked
        x.ifShearAverage.Value = rbtnShearAverage.Checked
        x.AsBending.BendingList.omEdited.Value = chkBendingEdited.Checked
        x.AsShear.Data.omEdited.Value = chkShearEdited.Checked
        x.ifShearResultant.Value = chkShearResultant.Checked
        ' Each of the four line sets gets a new list built from the selected indices. Lines.Update
        ' runs only after all four are assigned.
        Dim res As New List(Of Integer)
        For Each id In listULSBending.SelectedIndices
            res.Add(id)
        Next
        x.Lines.ULSBending = res
        res = New List(Of Integer)
        For Each id In listULSShear.SelectedIndices
            res.Add(id)
        Next
        x.Lines.ULSShear = res

        res = New List(Of Integer)
        For Each id In listSLS.SelectedIndices
            res.Add(id)
        Next
        x.Lines.SLSBending = res

        res = New List(Of Integer)
        For Each id In listFatigue.SelectedIndices
            res.Add(id)
        Next
        x.Lines.Fatigue = res
        x.Lines.Update()
        x = Nothing
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Save()

        With cyraDex.Construction
            .Valid = False
            Dim x As New clsReinforcment(.ListOfReinforcement.Count, .DimConcreteULS)

            ' The new path copies the current path's Lines.All. Its name uses the count before
            ' adding, which is also its new index: with three paths, the new one is "Path 3" at
            ' index 3.
            Dim LineId = .CurrentReinforcment.Lines.All
            x.Lines.All = LineId
            x.Desc = "Path " & .ListOfReinforcement.Count
            .ListOfReinforcement.Add(x)
            .CurrentReinforcmentid = .ListOfReinforcement.Count - 1
            .CurrentReinforcment = .ListOfReinforcement(cyraDex.Construction.CurrentReinforcmentid)
            listPaths.Items.Add(.CurrentReinforcment.Desc)
            ' CurrentReinforcmentid already matches this index, so the SelectedIndexChanged
            ' handler skips its Save and reload.
            listPaths.SelectedIndex = .ListOfReinforcement.Count - 1
            skriv()
        End With
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        ' At least one path is always kept. After a removal the path list is rebuilt from scratch,
        ' and the current path is reset to the first one.
        If listPaths.SelectedIndex <> -1 And cyraDex.Construction.ListOfReinforcement.Count > 1 Then
            With cyraDex.Construction
                .ListOfReinforcement.RemoveAt(listPaths.SelectedIndex)
                listPaths.Items.Clear()
                For Each path In .ListOfReinforcement
                    listPaths.Items.Add(path.Desc)
                Next
                .CurrentReinforcmentid = 0
                .CurrentReinforcment = .ListOfReinforcement(.CurrentReinforcmentid)
                listPaths.SelectedIndex = cyraDex.Construction.CurrentReinforcmentid
                skriv()
            End With
        End If
    End Sub
End Class
