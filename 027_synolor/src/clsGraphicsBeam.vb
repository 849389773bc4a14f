''' <summary>
''' Fills a caller-supplied list of draw objects for a window of the given size, choosing what to
''' draw from the inherited mode m_diagram. The short Create overload forwards to the full one with
''' a zero start offset. The full overload first checks the window with Valid and returns without
''' touching the list if that fails. Each branch that draws clears the list first, so its output
''' replaces earlier content instead of adding to it.
''' </summary>
Public Class clsGraphicsBeam
    Inherits clsGraphicsBeam_bas


    Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, _
            ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)
        Create(xwindow, zwindow, 0, 0, drawObjects, clipboard)
    End Sub


    Overloads Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, _
            ByVal xstart As Integer, ByVal zstart As Integer, _
            ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)

        If Valid(xwindow, zwindow) = False Then Exit Sub

        Select Case m_diagram
            ' eBeam is the only mode that passes the caller's clipboard flag on to PaintMain.
            Case enumGraphics.eBeam
                drawObjects.Clear()
                PaintMain(xwindow, zwindow, drawObjects, clipboard)

            Case enumGraphics.eMomentDiagram, enumGraphics.eMomentTvarDiagram, _
                    enumGraphics.eTvarkraftDiagram, enumGraphics.eNedbojningDiagram
                drawObjects.Clear()
                Diagrammen(m_diagram, xwindow, zwindow, drawObjects)

            Case enumGraphics.ePrinter
                ' Printer output is paged: page 1 is the main picture, pages 2 and 3 each call Rub
                ' after their diagram, and any other page number leaves the list as it was.
                Select Case pageNumber
                    Case 1
                        drawObjects.Clear()
                        PaintMain(xwindow, zwindow, drawObjects, False)
                    Case 2
                        drawObjects.Clear()
                        Diagrammen(enumGraphics.eMomentTvarDiagram, xwindow, zwindow, drawObjects)
                        Rub(enumGraphics.eMomentTvarDiagram, xwindow, zwindow, drawObjects)
                    Case 3
                        drawObjects.Clear()
                        Diagrammen(enumGraphics.eNedbojningDiagram, xwindow, zwindow, drawObjects)
                        Rub(enumGraphics.eNedbojningDiagram, xwindow, zwindow, drawObjects)
                End Select

            ' Draws whichever diagram m_eDiagramId names, with no Rub step.
            Case enumGraphics.ePrinterDiagram
                drawObjects.Clear()
                Diagrammen(m_eDiagramId, xwindow, zwindow, drawObjects)
        End Select

    End Sub

End Class
