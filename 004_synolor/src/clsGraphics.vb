' Fills a list of draw objects for the cross-section view, with the branch chosen by the Diagram
' value set beforehand. Each branch scales the section into 80% of the window and centres it. The
' main view also adds the reinforcement bars, using the same origin and scale.
Option Explicit On 
Public Class clsGraphics
    Inherits clsGraphics_bas

    Private xyscalegeom As Single
    Private xstart As Single = 10.0
    Private zstart As Single

    Private m_diagram As enumGraphics
    Public WriteOnly Property Diagram() As enumGraphics
        Set (ByVal Value As enumGraphics)
            m_diagram = Value
        End Set
    End Property

    Public Overrides Sub Create(xwindow As Integer, zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)

        If Not Valid(xwindow, zwindow) Then Return

        xstart = xwindow * 0.03

        Select Case m_diagram

            Case enumGraphics.ePaintMain

                drawObjects.Clear()

                With basCyraDex.cyraDex.Construction

                    ' For a 1000 by 600 window the section is fitted into 800 by 480, with origin
                    ' x 500 and z 300 minus zmitt, so the section's middle sits at the window
                    ' centre.
                    .Tvarsnitt.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))

                    xstart = 0.5 * xwindow
                    zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                    .Tvarsnitt.Graphics(CInt(xstart), CInt(zstart), drawObjects)
                    ' The bars use the section's xyscale and origin so they land inside the drawn
                    ' outline.
                    .DrawReinforcment.DrawBars(CInt(xstart), CInt(zstart), .Tvarsnitt.xyscale, drawObjects)

                End With

            Case enumGraphics.eSection
                drawObjects.Clear()

                With basCyraDex.cyraDex.Construction

                    .Tvarsnitt.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))

                    xstart = 0.5 * xwindow
                    zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                    .Tvarsnitt.Graphics(CInt(xstart), CInt(zstart), drawObjects)

                End With

            ' Only page 1 draws anything, and this branch does not clear the list first, so
            ' objects already in it are kept.
            Case enumGraphics.ePrinter
                Select Case pageNumber
                    Case 1
                        With basCyraDex.cyraDex.Construction

                            .Tvarsnitt.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))

                            xstart = 0.5 * xwindow
                            zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                            .Tvarsnitt.Graphics(CInt(xstart), CInt(zstart), drawObjects)

                        End With
                End Select

        End Select
    End Sub

End Class
