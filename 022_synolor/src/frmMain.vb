' Main window that edits a model held in cyraDex.Construction and draws it into the picture box
' pictGrafik. Every edit path (menus, toolbar, the guide, a right-click on a drawn object) shows a
' modal dialog and then calls Modifierad. Modifierad asks the model to check for changes and
' rebuilds the drawObjects list through DrawGraphics, whose Invalidate lets the Paint handler plot
' each object. The same list serves drawing, hover tooltips and right-click hit testing. File
' handling goes through cyraDex.RecentFiles, and the caption and status bar through cyraDex.frm.
Option Explicit On
Imports System.Drawing.Printing

Public Class frmMain
    ' ToolTip
    Private drawObjects As New List(Of clsDrawObject)
    Private ToolTipText As New ToolTip()
    ''' <summary>
    ''' False from the start of DrawGraphics until the next Paint has plotted the rebuilt list, so
    ''' hover lookups never run against a list that is being replaced.
    ''' </summary>
    Private m_bEnableMouseMove As Boolean = False

    Public Sub New()

        ' This call is required by the designer.
        initializecomponent()

        ' Add any initialization after the initializecomponent() call.
        pictGrafik.BackColor = Color.Beige
        Me.Text = Application.ProductName
        cyraDex.frm.CheckLicensStatus(Me, dlgLicens)
    End Sub
    Private Sub pictGrafik_Paint(sender As Object, e As PaintEventArgs) Handles pictGrafik.Paint
        Dim drawObject As clsDrawObject
        ' Clearing to LightGray covers the Beige BackColor set in the constructor on every paint.
        e.Graphics.Clear(Color.LightGray)
        For Each drawObject In drawObjects
            drawObject.Plot(e.Graphics, True, False)
        Next
        m_bEnableMouseMove = True
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cyraDex.frm.MeGetSize(Me)
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
    End Sub

    ''' <summary>
    ''' Handles Resize despite its name, so it runs on every size change during a drag. An 800 x 600
    ''' window gives a 760 x 500 picture box.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.Resize
        'GRAFIK
        pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 100
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        DrawGraphics()
    End Sub

    ''' <summary>
    ''' The diagram type is set to the screen view before Create, since PreViewReport switches it to
    ''' ePrinter. Invalidate only queues a Paint rather than drawing at once.
    ''' </summary>
    Private Sub DrawGraphics()
        Dim lWidth As Integer = pictGrafik.Width
        Dim lHeight As Integer = pictGrafik.Height

        m_bEnableMouseMove = False
        With cyraDex.Construction
            .Graphics.Diagram = enumGraphics.ePaintMain
            .Graphics.Create(lWidth, lHeight, drawObjects, False)
            pictGrafik.Invalidate()
        End With
    End Sub

    Public Sub OpenRecentFile()
        ' The file was read into the model: recalculate even where no field reports a change.
        cyraDex.Construction.CheckModifierad(True)
        ' After the forced check, Modifierad runs the normal check and rebuilds the picture.
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

    End Sub
    ''' <summary>
    ''' Called after every dialog that may have changed the model, so the drawing never lags behind
    ''' the data.
    ''' </summary>
    Private Sub Modifierad()
        cyraDex.Construction.CheckModifierad(False)
        DrawGraphics()

    End Sub
    Private Sub mnuArkiv_OpenFil_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArkiv_Open.Click
        OpenFile()
    End Sub
    ''' <summary>
    ''' Order matters: read the file, force a recalculation, redraw, and only then refresh the
    ''' caption and status bar for the loaded file.
    ''' </summary>
    Private Sub OpenFile()
        cyraDex.RecentFiles.OpenInputfile()
        cyraDex.Construction.CheckModifierad(True)
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub mnuArkiv_Save_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArkiv_Save.Click
        cyraDex.RecentFiles.SaveInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub mnuArkiv_SaveAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArkiv_SaveAs.Click
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

    End Sub
    Private Sub mnuArkiv_Information_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Information.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub

    ''' <summary>
    ''' End stops the program at once, without raising the form's closing events.
    ''' </summary>
    Private Sub mnuArkiv_Exit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub

    Private Sub buttonGuiden_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonGuiden.Click
        Guiden()
    End Sub
    Private Sub mnuIndata_Guiden_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuIndata_Guiden.Click
        Guiden()
    End Sub
    ''' <summary>
    ''' Step machine over four dialogs: ePrevious steps back, eNext steps forward, eBreak stops, and
    ''' any other status repeats the same dialog. Going back from step 1 gives 0 and going forward
    ''' from step 4 gives 5, and either value ends the loop. The model is redrawn after each dialog,
    ''' whatever its status.
    ''' </summary>
    Private Sub Guiden()

        Dim iStep As Integer = 1
        Dim Status As enumDialogStatus

        cyraDex.frm.BeginGuide()
        Do While iStep > 0 And iStep < 5
            Select Case iStep
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgGrunddata)
                    Status = dlgGrunddata.Status
                Case 2
                    cyraDex.frm.ShowDlgModal(Me, dlgGeometri)
                    Status = dlgGeometri.Status
                Case 3
                    cyraDex.frm.ShowDlgModal(Me, dlgLaster)
                    Status = dlgLaster.Status
                Case 4
                    cyraDex.frm.ShowDlgModal(Me, dlgJord)
                    ' The dialog edits the last soil layer, so its values are saved at index Antal
                    ' - 1; with Antal of 3 that is index 2.
                    cyraDex.Construction.Jord.Save(CShort(cyraDex.Construction.Jord.Antal - 1))
                    Status = dlgJord.Status
            End Select
            Modifierad()
            Select Case Status
                Case enumDialogStatus.ePrevious
                    iStep = iStep - 1
                Case enumDialogStatus.eNext
                    iStep = iStep + 1
                Case enumDialogStatus.eBreak
                    Exit Do
            End Select

        Loop
        cyraDex.frm.EndGuide()
    End Sub
    Private Sub mnuHjalp_Om_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub
    Private Sub mnuHjalp_Arende_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub

    ''' <summary>
    ''' Dispatch is by the clicked item's Name; any unlisted item does nothing.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        Dim name As String = e.ClickedItem.Name
        Select Case name
            Case "buttonOpen"
                OpenFile()
            Case "buttonSave"
                cyraDex.RecentFiles.SaveInputfile()
                cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
            Case "buttonPrint"
                PreViewReport()
            Case "buttonLaggTillJordlager"
                nyttJordlager()
            Case Else

        End Select

    End Sub
    ''' <summary>
    ''' Switches the shared Graphics object to printer output with page 1 only. The next
    ''' DrawGraphics sets it back to the screen view.
    ''' </summary>
    Private Sub PreViewReport()

        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            .PageNumbers = New List(Of Integer) From {1}
        End With
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
    End Sub
    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapport.Click
        PreViewReport()
    End Sub
    Private Sub mnuIndata_Grunddata_Click(sender As Object, e As EventArgs) Handles mnuIndata_Grunddata.Click
        cyraDex.frm.ShowDlgModal(Me, dlgGrunddata)
        Modifierad()
    End Sub
    Private Sub mnuIndata_Geometri_Click(sender As Object, e As EventArgs) Handles mnuIndata_Geometri.Click
        cyraDex.frm.ShowDlgModal(Me, dlgGeometri)
        Modifierad()
    End Sub
    Private Sub mnuIndata_Laster_Click(sender As Object, e As EventArgs) Handles mnuIndata_Laster.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLaster)
        Modifierad()
    End Sub
    Private Sub mnuIndata_Jord_Click(sender As Object, e As EventArgs) Handles mnuIndata_Jord.Click
        cyraDex.frm.ShowDlgModal(Me, dlgJord)
        cyraDex.Construction.Jord.Save(CShort(cyraDex.Construction.Jord.Antal - 1))
        Modifierad()
    End Sub

    ''' <summary>
    ''' Add appends the layer, so the new one is at Antal - 1: after Add with Antal of 4 it is index
    ''' 3. It is loaded into the dialog before showing and saved back afterwards.
    ''' </summary>
    Private Sub nyttJordlager()
        cyraDex.Construction.Jord.Add()
        cyraDex.Construction.Jord.Load(CShort(cyraDex.Construction.Jord.Antal - 1))
        cyraDex.frm.ShowDlgModal(Me, dlgJord)
        cyraDex.Construction.Jord.Save(CShort(cyraDex.Construction.Jord.Antal - 1))
        Modifierad()
    End Sub

    Private Sub mnuIndata_LaggTillJordlager_Click(sender As Object, e As EventArgs) Handles mnuIndata_LaggTillJordlager.Click
        nyttJordlager()
    End Sub

    Private Sub pictGrafik_MouseMove(sender As PictureBox, e As MouseEventArgs) Handles pictGrafik.MouseMove

        ' Static values keep the last position between events, so the tooltip is only recomputed
        ' when the pointer really moved. They start at 0, so a first event at (0, 0) is skipped.
        Static X As Integer
        Static Y As Integer

        If m_bEnableMouseMove Then
            If X <> e.X Or Y <> e.Y Then
                X = e.X
                Y = e.Y
                ' Construction.MouseMove returns the text shown for the object under the pointer.
                ToolTipText.SetToolTip(pictGrafik, cyraDex.Construction.MouseMove(e.X, e.Y, drawObjects))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only the right button acts. The click is converted to each object's local coordinates by
    ''' subtracting lxstart and lzstart: a click at (150, 80) on an object starting at (100, 50) is
    ''' tested as (50, 30).
    ''' </summary>
    Private Sub pictGrafik_MouseDown(sender As PictureBox, e As MouseEventArgs) Handles pictGrafik.MouseDown
        Dim X As Integer = e.X
        Dim Y As Integer = e.Y

        If e.Button = MouseButtons.Right Then

            Dim Index As Short
            Dim i As Short

            ' Scanning from last to first makes the topmost drawn object win. With an empty list
            ' the range is 0 - 1 to 0, so the loop body never runs.
            For i = drawObjects.Count - 1 To 0 Step -1
                X = e.X - drawObjects(i).lxstart
                Y = e.Y - drawObjects(i).lzstart
                If drawObjects(i).Klickad(X, Y) Then
                    If drawObjects(i).bGeometri Then
                        ' Ids 0 and 1 only show a tooltip, and Id 2 opens the geometry dialog. Any
                        ' other Id is a soil layer offset by 100, so Id 103 loads layer 3.
                        Select Case drawObjects(i).Id
                            Case 0
                                ToolTipText.SetToolTip(pictGrafik, "Mark")
                            Case 1
                                ToolTipText.SetToolTip(pictGrafik, "Mark")
                            Case 2
                                cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgGeometri, e.X, e.Y)
                                Modifierad()
                            Case Else
                                Index = drawObjects(i).Id - 100
                                cyraDex.Construction.Jord.Load(Index)
                                dlgJord.DeleteButton_Visible = True
                                cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgJord, e.X, e.Y)
                                ' The same dialog either deletes the layer or saves its edited
                                ' values back to the same index, depending on which choice the
                                ' user made.
                                If dlgJord.Delete() Then
                                    cyraDex.Construction.Jord.Delete(Index)
                                Else
                                    cyraDex.Construction.Jord.Save(Index)
                                End If
                                Modifierad()
                        End Select
                    End If
                    ' The scan stops at the first hit even when that object is not a geometry
                    ' object, so objects beneath it are never considered.
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub mnuHjalp_Användarmanual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHjalp_Användarmanual.Click
        cyraDex.Info.ManualWebService(Nothing)
    End Sub
    Private Sub mnuHjalp_Licens_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuHjalp_Licens.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLicens)
        ' The caption and status bar are refreshed after the dialog, since the license status may
        ' have changed.
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

End Class
