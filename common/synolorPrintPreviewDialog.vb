Imports System.Drawing.Printing

''' <summary>
''' The print preview of a program: PreViewReport shows the pages of Construction.Graphics
''' (PageNumbers, Diagram set by the caller) followed by the report that Construction.Report
''' writes into cyraDex.Doc; PreViewGraphics shows page 1 of Construction.Graphics alone. Each A4
''' page is drawn in 1/100 inch by RitaSida: on a picture of the page in the preview (so that it
''' shows also where no printer is installed), and by the PrintDocument when Skriv ut prints.
''' </summary>
Public Class synolorPrintPreviewDialog

    ' An A4 page in 1/100 inch, and the area within its margins.
    Private Shared ReadOnly Sidstorlek As New Size(827, 1169)
    Private Shared ReadOnly Ruta As Rectangle = Rectangle.FromLTRB(80, 90, Sidstorlek.Width - 50, Sidstorlek.Height - 50)

    Private m_bRapport As Boolean
    Private m_GrafikSidor As New List(Of Integer)
    Private m_iSida As Integer
    Private m_fZoom As Single

    ''' <summary>
    ''' Writes the model's report (Construction.Report, after a calculation) into cyraDex.Doc and
    ''' shows it after the Graphics pages. iZoom is the preview's scale in tenths (10 = 100 %).
    ''' </summary>
    Public Sub PreViewReport(ByVal owner As Form, Optional ByVal iZoom As Integer = 10)
        Dim oConstruction As Object = cyraDex.Construction
        cyraDex.Doc.Dispose()
        oConstruction.Report()
        m_bRapport = True
        m_GrafikSidor = New List(Of Integer)(CType(oConstruction.Graphics.PageNumbers, List(Of Integer)))
        Visa(owner, iZoom)
    End Sub

    ''' <summary>Shows the Graphics diagram the caller chose (Diagram) as one page.</summary>
    Public Sub PreViewGraphics(ByVal owner As Form, Optional ByVal iZoom As Integer = 10)
        m_bRapport = False
        m_GrafikSidor = New List(Of Integer) From {1}
        Visa(owner, iZoom)
    End Sub

    Private Sub Visa(ByVal owner As Form, ByVal iZoom As Integer)
        m_fZoom = iZoom / 10.0!
        panelSidor.Controls.Clear()
        For iSida As Integer = 1 To AntalSidor
            Dim pict As New PictureBox With {.Tag = iSida, .Margin = New Padding(10), .BackColor = Color.White,
                .Size = New Size(CInt(Sidstorlek.Width * m_fZoom), CInt(Sidstorlek.Height * m_fZoom))}
            AddHandler pict.Paint, AddressOf Sida_Paint
            panelSidor.Controls.Add(pict)
        Next
        Dim skarm As Rectangle = Screen.PrimaryScreen.WorkingArea
        Size = New Size(Math.Min(skarm.Width, CInt(Sidstorlek.Width * m_fZoom) + 60), CInt(skarm.Height * 0.95))
        ShowDialog(owner)
    End Sub

    ' Each page of the preview is drawn when it shows.
    Private Sub Sida_Paint(ByVal sender As Object, ByVal e As PaintEventArgs)
        e.Graphics.ScaleTransform(m_fZoom, m_fZoom)
        RitaSida(e.Graphics, CInt(CType(sender, PictureBox).Tag))
    End Sub

    ''' <summary>The graphics pages and the text pages of the report.</summary>
    Private ReadOnly Property AntalSidor() As Integer
        Get
            Return m_GrafikSidor.Count + If(m_bRapport, cyraDex.Doc.AntalSidor, 0)
        End Get
    End Property

    Private Sub buttonSkrivUt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonSkrivUt.Click
        Using dlg As New PrintDialog
            dlg.Document = PrintDocument1
            dlg.UseEXDialog = True
            If dlg.ShowDialog(Me) = DialogResult.OK Then PrintDocument1.Print()
        End Using
    End Sub

    Private Sub buttonStang_Click(ByVal sender As Object, ByVal e As EventArgs) Handles buttonStang.Click
        Close()
    End Sub

#Region "Sidor"
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles PrintDocument1.BeginPrint
        m_iSida = 0
    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles PrintDocument1.PrintPage
        m_iSida += 1
        RitaSida(e.Graphics, m_iSida)
        e.HasMorePages = m_iSida < AntalSidor
    End Sub

    ' Page iSida (1-based): a Graphics page, or a page of the report's text.
    Private Sub RitaSida(ByVal g As Graphics, ByVal iSida As Integer)
        RitaSidhuvud(g, iSida)
        If iSida <= m_GrafikSidor.Count Then
            RitaGrafik(g, m_GrafikSidor(iSida - 1))
        Else
            RitaText(g, cyraDex.Doc.Sida(iSida - m_GrafikSidor.Count))
        End If
    End Sub

    ' Project and position, program and input file, who calculated, the date and the page number
    ' above the page's area.
    Private Sub RitaSidhuvud(ByVal g As Graphics, ByVal iSida As Integer)
        Using f As New Font(FontFamily.GenericSansSerif, 10, FontStyle.Regular, GraphicsUnit.World)
            Dim h As Single = f.GetHeight(g)
            Dim z As Single = Ruta.Top - 2.8! * h
            g.DrawString(cyraDex.Info.Projekt & "  " & cyraDex.Info.Position, f, Brushes.Black, Ruta.Left, z)
            g.DrawString(Application.ProductName & "  " & cyraDex.Info.FilePath, f, Brushes.Black, Ruta.Left, z + h)
            Dim sHoger As String = cyraDex.Info.BeraknadAv & "  " & cyraDex.Info.Datum & "   Sida " & iSida & " (" & AntalSidor & ")"
            g.DrawString(sHoger, f, Brushes.Black, Ruta.Right - g.MeasureString(sHoger, f).Width, z)
            g.DrawLine(Pens.Black, Ruta.Left, Ruta.Top - 0.6! * h, Ruta.Right, Ruta.Top - 0.6! * h)
        End Using
    End Sub

    ' Page iGrafikSida of Construction.Graphics, created for the page's area.
    Private Sub RitaGrafik(ByVal g As Graphics, ByVal iGrafikSida As Integer)
        Dim oConstruction As Object = cyraDex.Construction
        Dim oGraphics As Object = oConstruction.Graphics
        Dim drawObjects As New List(Of clsDrawObject)
        oGraphics.pageNumber = iGrafikSida
        oGraphics.Create(Ruta.Width, Ruta.Height, drawObjects)
        Dim st As Drawing2D.GraphicsState = g.Save()
        g.TranslateTransform(Ruta.Left, Ruta.Top)
        For Each drawObject As clsDrawObject In drawObjects
            drawObject.Plot(g, True, False)
        Next
        g.Restore(st)
    End Sub

    ' The lines of a report page in a fixed-width font sized to give 90 columns across the page.
    Private Sub RitaText(ByVal g As Graphics, ByVal rader As List(Of clscaeDocument.clsRad))
        Dim fStorlek As Single = Ruta.Width / 90.0! / 0.6!
        Dim h As Single = Ruta.Height / CSng(clscaeDocument.RaderPerSida)
        Using f As New Font(FontFamily.GenericMonospace, fStorlek, FontStyle.Regular, GraphicsUnit.World),
              fRubrik As New Font(FontFamily.GenericMonospace, fStorlek, FontStyle.Bold, GraphicsUnit.World),
              fHuvudRubrik As New Font(FontFamily.GenericSansSerif, fStorlek * 1.25!, FontStyle.Bold, GraphicsUnit.World)
            Dim z As Single = Ruta.Top
            For Each rad As clscaeDocument.clsRad In rader
                If rad.Typ = clscaeDocument.enumRadTyp.eRubrik Then
                    g.DrawString(rad.Text, fHuvudRubrik, Brushes.Black, Ruta.Left, z - fStorlek * 0.2!)
                ElseIf rad.Text.EndsWith("@") Then
                    g.DrawString(rad.Text.Substring(0, rad.Text.Length - 1), fRubrik, Brushes.Black, Ruta.Left, z)
                    g.DrawLine(Pens.Black, Ruta.Left, z + h * 0.95!, Ruta.Right, z + h * 0.95!)
                Else
                    g.DrawString(rad.Text, f, Brushes.Black, Ruta.Left, z)
                End If
                z += h
            Next
        End Using
    End Sub
#End Region

End Class
