''' <summary>
''' Section forces of the bars: the load rows per bar and load case of the beam programs
''' (ForcePointList); the frame programs' section forces, reactions and deflections per load
''' combination are in clsElementSectionForces_Ram.vb.
''' </summary>
Partial Public Class clsElementSectionForces
    ''' <summary>The load rows per bar and load case of the beam programs (clsForceFile.GenLaster).</summary>
    Public ForcePointList As New clsForcePointFile
End Class
