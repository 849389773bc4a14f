''' <summary>
''' Fills a list of draw objects for the window or printer, according to the mode set through
''' Diagram. In the main view and the section view, the list is cleared first. The section is scaled
''' to 80% of the area and centred, and its outline is added. The main view and printed page 1 also
''' add the reinforcement bars built by the construction's calc, so calc must have run before
''' drawing. The printer branch adds to the list without clearing it, and any page other than 1 adds
''' nothing.
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_bas

    Private xyscalegeom As Single
    Private xstart As Single = 10
    Private zstart As Single
    Private m_diagram As enumGraphics

    ''' <summary>
    ''' This is write-only, so the mode must be set before Create is called.
    ''' </summary>
    Public WriteOnly Property Diagram As enumGraphics
        Set(ByVal Value As enumGraphics)
            m_diagram = Value
        End Set
    End Property

    Public Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer,
                        ByVal drawObjects As List(Of clsDrawObject),
                        Optional ByVal clipboard As Boolean = False)

        If Valid(xwindow, zwindow) Then
            ' The start is 3% of the width, for example 18 for a width of 600; every mode handled
            ' below then replaces it with the centre.
            xstart = 0.03 * xwindow

            Select Case m_diagram
                Case enumGraphics.ePaintMain
                    drawObjects.Clear()

                    With cyraDex.Construction

                        .Tvarsnitt.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))
                        xstart = 0.5 * xwindow
                        ' Subtracting zmitt from half the height places the section at the
                        ' vertical centre; for example, a height of 400 and a zmitt of 120 give
                        ' 80.
                        zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                        .Tvarsnitt.Graphics(xstart, zstart, drawObjects)
                        .DrawReinforcement.DrawBars(xstart, zstart, .Tvarsnitt.xyscale, drawObjects)
                    End With
                Case enumGraphics.eSection
                    drawObjects.Clear()
                    With cyraDex.Construction

                        .Tvarsnitt.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))
                        xstart = 0.5 * xwindow
                        zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                        .Tvarsnitt.Graphics(xstart, zstart, drawObjects)
                    End With


                Case enumGraphics.ePrinter
                    Select Case pageNumber

                        Case 1
                            With cyraDex.Construction
                                .Tvarsnitt.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))
                                xstart = 0.5 * xwindow
                                zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                                .Tvarsnitt.Graphics(xstart, zstart, drawObjects)
                                .DrawReinforcement.DrawBars(xstart, zstart, .Tvarsnitt.xyscale, drawObjects)
                            End With
                    End Select
            End Select

        End If

    End Sub
End Class
