''' <summary>
''' Den höga balkens fackverksmodell: geometrin, CCC-noden (lastplattan på överkanten där lasten
''' NodeForce står, L1 från vänster stöd) och CCT-noden (upplagen, med dragbandet i underkant).
''' dlgGeometri, dlgCCCNod, dlgCCTNod och dlgLast ändrar dem; clsEc212 räknar med dem.
''' </summary>
Public Class clsHighBeam
    Public Geometry As New clsHighBeamGeometry
    Public CCC As New clsHighBeamNode
    Public CCT As New clsHighBeamNode
    Private m_Modifierad As Boolean

    ''' <summary>
    ''' True när CCC-noden står mellan stöden, 0 &lt; l1 &lt; L: då kan L1 ändras i dlgGeometri.
    ''' </summary>
    Public Function GetCCCMiddle(ByVal l1 As Single) As Boolean
        Return l1 > 0 And l1 < Geometry.b.num
    End Function

    ''' <summary>
    ''' h eller L har ändrats: en CCC-nod som då inte står mellan stöden flyttas till mitten.
    ''' </summary>
    Public Sub ModifieradGeometri()
        If Not GetCCCMiddle(Geometry.l1.num) Then Geometry.l1.num = Geometry.b.num / 2
        m_Modifierad = True
    End Sub

    ''' <summary>L1 har ändrats i dlgGeometri; l1mm i mm.</summary>
    Public Sub ModifieradCCC(ByVal l1mm As Double)
        Geometry.l1.num = l1mm / 1000
        m_Modifierad = True
    End Sub

    ''' <summary>
    ''' Läs och nollställ. h, L och t är skivans tal och hör till clsSkiva.Modifierad.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Modifierad = Geometry.z.Modifierad Or Geometry.l1.Modifierad Or CCC.Modifierad Or CCT.Modifierad Or m_Modifierad
        m_Modifierad = False
    End Function

    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eHogBalk_z, Geometry.z.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eHogBalk_L1, Geometry.l1.num, 0, 0)
        CCC.SetIndataParam(0)
        CCT.SetIndataParam(1)
    End Sub
    Public Sub GetIndataParam()
        Geometry.z.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eHogBalk_z, 0, 0)
        Geometry.l1.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eHogBalk_L1, 0, 0)
        CCC.GetIndataParam(0)
        CCT.GetIndataParam(1)
        Modifierad()
    End Sub
End Class
