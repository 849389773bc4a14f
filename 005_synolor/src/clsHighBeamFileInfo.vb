''' <summary>
''' Den höga balk som indatafilen beskriver och som dialogerna ändrar (CurrentHighBeam).
''' </summary>
Public Class clsHighBeamFileInfo
    Public CurrentHighBeam As New clsHighBeam
End Class
