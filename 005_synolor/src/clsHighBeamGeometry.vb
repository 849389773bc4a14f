''' <summary>
''' Den höga balkens geometri i m, visad i mm i dlgGeometri: höjd h, längd L (b), tjocklek t,
''' hävarm z (0 = enligt BBK 6.6.3.2, se clsEc212.zInre) och L1, CCC-nodens avstånd från vänster
''' stöd. h, b och t är skivans egna tal (clsEc212 sätter dem), så dialogen ändrar skivan.
''' </summary>
Public Class clsHighBeamGeometry
    Public h As clsFlyttal
    Public b As clsFlyttal
    Public t As clsFlyttal
    Public z As New clsFlyttal(0, 999.99, "####0")
    Public l1 As New clsFlyttal(0, 999.99, "####0")
End Class
