' Shows a diagram built by cyraDex.Construction.Graphics in Picture1 and offers a print preview of
' it. Shown, Resize and right-click all call DrawGraphics, which sets Graphics.Diagram to
' eTvarsnittDiagram and has Create fill drawObjects for the panel's pixel size. Paint then plots
' that list. Print preview switches Graphics to printer mode, and the next DrawGraphics call
' switches it back.
Imports VB = Microsoft.VisualBasic

Public Class frmTvarsnitt2ax
    Private bExtraInfo As Boolean = True
    Private drawObjects As New List(Of clsDrawObject)
    Private xwindow, zwindow, xyscalegeom, Pixelmm As Single
    Private xstart As Single
    Private iAntalObject As Short
    Private m_xymax As Single
    Private m_AntalKoordinater As Short
    Private x(1000), y(1000) As Single
    Private xmittRuta1 As Single 'xmitt
    Private zmittRuta1 As Single 'zmitt
    Private xmittRuta2 As Single 'xmitt
    Private zmittRuta2 As Single 'zmitt
    Private m_xmax As Single, m_xmin As Single, m_ymax As Single
    Private m_iSnitt As Short

    Public Sub frmTvarsnitt2ax_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Call DrawGraphics()
    End Sub

    Private Sub frmTvarsnitt2ax_Load(sender As Object, e As EventArgs) Handles Me.Load
    End Sub
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Select Case e.ClickedItem.Name
            Case "buttonPrint"
                Me.PreViewGraphics()
        End Select
    End Sub
    Private Sub Picture1_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint
        ' The panel is cleared to light gray, then objects are plotted in list order, so later
        ' items cover earlier ones.
        e.Graphics.Clear(Color.LightGray)
        For Each item As clsDrawObject In drawObjects
            item.Plot(e.Graphics, True, False)
        Next
    End Sub

    Private Sub DrawGraphics()
        Dim ipanel_width As Integer = Picture1.Width ' pixels
        Dim ipanel_height As Integer = Picture1.Height ' pixels
        ' The mode is set on every redraw because PreViewGraphics leaves it at ePrinterDiagram.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eTvarsnittDiagram
        cyraDex.Construction.Graphics.Create(ipanel_width, ipanel_height, drawObjects, False)
        ' Invalidate queues a Paint so the rebuilt drawObjects appear on screen.
        Me.Picture1.Invalidate()
    End Sub

    Private Sub frmTvarsnitt2ax_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' Keeps the panel 40 px narrower and 100 px shorter than the form, e.g. an 800x600 form
        ' gives 760x500, before rebuilding at that size.
        Picture1.Width = Me.Width - 40
        Picture1.Height = Me.Height - 100
        Call DrawGraphics()
    End Sub
    Private Sub Picture1_MouseDown(sender As PictureBox, e As System.Windows.Forms.MouseEventArgs) Handles Picture1.MouseDown
        ' MouseButtons.Right is &H200000, so a right click gives 2 and a left click 1; Keys.Shift
        ' &H10000 gives iShift 1 and Control gives 2.
        Dim iButton As Short = CShort(e.Button \ &H100000) ' Shift btn parameter
        Dim iShift As Short = CShort(System.Windows.Forms.Control.ModifierKeys \ &H10000) ' Shift btn parameter
        Dim x As Integer = e.X
        Dim y As Integer = e.Y
        Select Case e.Button
            Case MouseButtons.Right
                ' The dialog opens at the click position, and the diagram is rebuilt once the call
                ' returns.
                cyraDex.frm.ShowDlgMouse(Me, Me.Picture1, My.Forms.dlgVisaSnitt, e.X, e.Y)
                ' Redraw diagram
                Call DrawGraphics()
        End Select
    End Sub

    Private Sub PreViewGraphics()
        Dim t = cyraDex.Construction.Graphics
        t.Diagram = enumGraphics.ePrinterDiagram ' Skriver ut snittkrafter etc.
        t.DiagramId = enumGraphics.eTvarsnittDiagram ' Skriver ut snittkrafter etc.
        ' Clears only the local reference; the shared Graphics object keeps the printer settings
        ' for the preview.
        t = Nothing
        synolorPrintPreviewDialog.PreViewGraphics(Me, 10)
    End Sub
End Class
