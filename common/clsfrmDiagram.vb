''' <summary>
''' The diagram windows of clsfrm: a program's diagram form (frmDiagram, frmAsDiagram, dlgFire,
''' ...) is shown modal over its owner, and a diagram is copied to the clipboard as a picture.
''' </summary>
Partial Public Class clsfrm

    ''' <summary>
    ''' Shows the diagram form frmDiagram modal, placed over owner at owner's size. The diagram
    ''' forms take their place from StartTop, StartLeft, StartHeight and StartWidth in Load.
    ''' </summary>
    Public Sub ShowDiagram(ByVal owner As Form, ByVal frmDiagram As Form)
        VisaDiagram(frmDiagram, owner.Bounds)
        frmDiagram.ShowDialog(owner)
    End Sub

    ''' <summary>As ShowDiagram, at the size and place of the program's main window.</summary>
    Public Sub ShowDiagramMainSize(ByVal frmDiagram As Form)
        VisaDiagram(frmDiagram, Application.OpenForms(0).Bounds)
        frmDiagram.ShowDialog()
    End Sub

    Private Sub VisaDiagram(ByVal frmDiagram As Form, ByVal ruta As Rectangle)
        Dim oDiagram As Object = frmDiagram
        oDiagram.StartTop = ruta.Top
        oDiagram.StartLeft = ruta.Left
        oDiagram.StartHeight = ruta.Height
        oDiagram.StartWidth = ruta.Width
        frmDiagram.StartPosition = FormStartPosition.Manual
        frmDiagram.Bounds = ruta
    End Sub

    ''' <summary>
    ''' Copies diagram iDiagram (an enumGraphics value of the program's Graphics) to the clipboard
    ''' as a picture of pict's size: Construction.Graphics creates it for the clipboard and its
    ''' objects are plotted on white.
    ''' </summary>
    Public Sub CopyToClipboard(ByVal pict As Control, ByVal iDiagram As Integer)
        Dim oConstruction As Object = cyraDex.Construction
        Dim oGraphics As Object = oConstruction.Graphics
        Dim drawObjects As New List(Of clsDrawObject)
        oGraphics.Diagram = iDiagram
        oGraphics.Create(pict.Width, pict.Height, drawObjects, True)
        ' The clipboard keeps the picture, so it is not disposed here.
        Dim bmp As New Bitmap(pict.Width, pict.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            For Each drawObject As clsDrawObject In drawObjects
                drawObject.Plot(g, True, False)
            Next
        End Using
        Clipboard.SetImage(bmp)
    End Sub
End Class
