''' <summary>
''' The load cases: the description of each and whether it is free (may be left out where it
''' helps) or bound. OK keeps them: the beam (caeEc110) makes its combinations the user's
''' (EgnaKombinationer), the frame (caeEc120) writes them to the input and is calculated again.
''' Avbryt leaves them.
''' The shared functions below are how the load dialogs reach the load cases of either model.
''' </summary>
Public Class dlgLastnrText

    ''' <summary>
    ''' True in a program that keeps its own load cases, the beam: Construction.Lastfall, each with
    ''' Namn and Fri, its combinations generated anew unless EgnaKombinationer makes them the user's.
    ''' The frame's load cases are its load types, clsLoadType_Base.Lista. The programs' models are
    ''' different classes, so they are reached late-bound.
    ''' </summary>
    Friend Shared Function EgnaLastfall() As Boolean
        Return cyraDex.Construction.GetType().GetMember("Lastfall").Length > 0
    End Function

    ''' <summary>The descriptions of the load cases, in order.</summary>
    Friend Shared Function LastNamn() As List(Of String)
        Dim namn As New List(Of String)
        If EgnaLastfall() Then
            Dim c As Object = cyraDex.Construction
            For Each lf As Object In c.Lastfall
                namn.Add(lf.Namn)
            Next
        Else
            For n As Integer = 0 To clsLoadType_Base.Lista.Count - 1
                namn.Add(clsLoadType_Base.Lista(n).Desc)
            Next
        End If
        Return namn
    End Function

    ''' <summary>True when load case n (from 0) is free.</summary>
    Friend Shared Function LastFri(ByVal n As Integer) As Boolean
        If EgnaLastfall() Then
            Dim c As Object = cyraDex.Construction
            Return c.Lastfall(n).Fri
        End If
        Return clsLoadType_Base.Lista(n).fri()
    End Function

    Private Sub dlgLastnrText_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Dim namn As List(Of String) = LastNamn()
        With GridEdit
            .NumberOfCols = 0
            .NumberOfCols = 1
            .Columns.Add(New DataGridViewCheckBoxColumn)
            .NumberOfRows = namn.Count
            .CornerLabel = "Last"
            .CurrentCol = 0
            .ColLabel = "Beskrivning"
            .ColWidth = 260
            .Columns(1).HeaderText = "Fri"
            .Columns(1).Width = 40
            .SetRowLabels()
            .SetRowHeight(18)
            For n As Integer = 0 To namn.Count - 1
                .CurrentRow = n
                .CurrentCol = 0
                .Txt = namn(n)
                .CurrentCol = 1
                .Bool = LastFri(n)
            Next
            .SetFrmSize(Me, btnBacka, OKButton, 14)
        End With
        ' Avbryt stands where the back button stands outside the guide.
        CancelBtn.Location = btnBacka.Location
        CancelBtn.Visible = Not clsfrm.Guiden
    End Sub

    Private Sub GetDataFromGrid()
        Dim c As Object = cyraDex.Construction
        Dim bEgna As Boolean = EgnaLastfall()
        Dim bAndrad As Boolean = False
        For n As Integer = 0 To Math.Min(GridEdit.NumberOfRows, LastNamn().Count) - 1
            GridEdit.CurrentRow = n
            GridEdit.CurrentCol = 0
            Dim sNamn As String = GridEdit.Txt
            GridEdit.CurrentCol = 1
            Dim bFri As Boolean = GridEdit.Bool
            If bEgna Then
                Dim lf As Object = c.Lastfall(n)
                If sNamn <> "" And sNamn <> lf.Namn Then
                    lf.Namn = sNamn
                    bAndrad = True
                End If
                If bFri <> lf.Fri Then
                    lf.Fri = bFri
                    bAndrad = True
                End If
            Else
                Dim rad As clsLoadTypeRow = clsLoadType_Base.Lista(n)
                If sNamn <> "" And sNamn <> rad.Desc Then
                    rad.Desc = sNamn
                    bAndrad = True
                End If
                bAndrad = rad.Modifierad(bFri) Or bAndrad
            End If
        Next
        If bAndrad Then
            If bEgna Then
                c.EgnaKombinationer()
            Else
                ' The frame writes its load types with its loads and is calculated again.
                c.Load.SetIndataParam()
                c.IndataModifierad = True
                c.CheckModifierad(True)
            End If
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        GridEdit.EndEdit()
        GetDataFromGrid()
        Me.Hide()
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBacka.Click
        GridEdit.EndEdit()
        GetDataFromGrid()
        Me.Hide()
    End Sub
    Private Sub CancelBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelBtn.Click
        Me.Hide()
    End Sub
End Class
