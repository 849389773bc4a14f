' Builds the draw objects for the diagram type chosen through Diagram. The profile view and page 1
' of a printout get the current profile's cross-section. The fire view gets a heading with the
' profile description and then the fire diagram, starting at xstart and zstart.
Imports System.Drawing.Drawing2D

Public Class clsGraphics
    Inherits clsGraphics_bas

    Private xstart As Single = 10.0F
    Private zstart As Single

    Private m_diagram As enumGraphics

    Public WriteOnly Property Diagram As enumGraphics
        Set(value As enumGraphics)
            m_diagram = value
        End Set
    End Property

    ''' <summary>
    ''' Every case that draws first clears drawObjects, so the list holds only the new picture.
    ''' Printer pages after the first and unhandled diagram types leave the list as it was.
    ''' </summary>
    Public Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)
        If Not Valid(xwindow, zwindow) Then Exit Sub
        ' Create graphics here

        Select Case m_diagram
            Case enumGraphics.eProfil
                drawObjects.Clear()
                cyraDex.Construction.Section.Graphics(xwindow, zwindow, drawObjects)
            Case enumGraphics.ePrinter
                Select Case pageNumber
                    Case 1
                        drawObjects.Clear()
                        cyraDex.Construction.Section.Graphics(xwindow, zwindow, drawObjects)
                    Case Else
                        ' Tom sida
                End Select
            Case enumGraphics.eFireDiagram
                drawObjects.Clear()
                Rub(xwindow, zwindow, cyraDex.Construction.Section.Desc, drawObjects)
                cyraDex.Construction.Fire.CreateFire(xwindow, zwindow, CInt(xstart), CInt(zstart), drawObjects)
            Case Else
        End Select
    End Sub

End Class
