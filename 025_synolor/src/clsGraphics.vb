''' <summary>
''' Lays out the column drawing by setting the drawing origin from the window size, then painting
''' either the screen view or page 1 of a printout. drawObjects is cleared before painting, so later
''' hit-tests see only the new layout.
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_column

    Public Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)

        If Valid(xwindow, zwindow) Then

            ' Both painted cases overwrite this value. For other diagram types or print pages it
            ' is set, but nothing is drawn.
            xstart = xwindow * 0.03

            Select Case m_diagram

                Case enumGraphics.ePaintMain

                    drawObjects.Clear()

                    xstart = xwindow * 0.05
                    zstart = zwindow * 0.45

                    PaintMain(xwindow, zwindow, drawObjects)

                Case enumGraphics.ePrinter

                    Select Case pageNumber

                        Case 1

                            drawObjects.Clear()

                            xstart = xwindow * 0.05
                            zstart = zwindow * 0.85

                            PaintMain(xwindow, zwindow, drawObjects)

                    End Select

            End Select
        End If

    End Sub
End Class
