Imports System.Xml.Serialization

''' <summary>
''' Reading and writing of the analysis result XML (the Input classes) and the conversions
''' clsBrigadeReader needs: the force pairs of a node into the section-force lists, and the plane
''' of a plate element.
''' </summary>
Public Class clsBrigadeReaderHelper

    ''' <summary>The result file sFilePath read into its Input object.</summary>
    Public Shared Function GetInputObject(ByVal sFilePath As String) As Input
        Dim serializer As New XmlSerializer(GetType(Input))
        Using reader As New IO.StreamReader(sFilePath)
            Return CType(serializer.Deserialize(reader), Input)
        End Using
    End Function

    ''' <summary>Writes oInput as a result file to sFilePath.</summary>
    Public Shared Sub WriteInputObject(ByVal sFilePath As String, ByVal oInput As Input)
        Dim serializer As New XmlSerializer(GetType(Input))
        Using writer As New IO.StreamWriter(sFilePath)
            serializer.Serialize(writer, oInput)
        End Using
    End Sub

    ''' <summary>One row of N, M, V: the max pair into the ...max fields, the min pair into ...min.</summary>
    Public Shared Sub CreateStruct(ByVal max As Mmax, ByVal min As Mmin, ByVal list As List(Of clsSectionForce_bas.structSectionForce_NMV))
        Dim value As New clsSectionForce_bas.structSectionForce_NMV
        value.NEdmax = CSng(max.N)
        value.MEdmax = CSng(max.M)
        value.VEdmax = CSng(max.V)
        value.NEdmin = CSng(min.N)
        value.MEdmin = CSng(min.M)
        value.VEdmin = CSng(min.V)
        list.Add(value)
    End Sub

    Public Shared Sub CreateStruct(ByVal max As Vmax, ByVal min As Vmin, ByVal list As List(Of clsSectionForce_bas.structSectionForce_NMV))
        Dim value As New clsSectionForce_bas.structSectionForce_NMV
        value.NEdmax = CSng(max.N)
        value.MEdmax = CSng(max.M)
        value.VEdmax = CSng(max.V)
        value.NEdmin = CSng(min.N)
        value.MEdmin = CSng(min.M)
        value.VEdmin = CSng(min.V)
        list.Add(value)
    End Sub

    ''' <summary>One row of N, M, V and Vp of the shear pair.</summary>
    Public Shared Sub CreateStruct_V(ByVal max As Vmax, ByVal min As Vmin, ByVal list As List(Of clsSectionShearForce_bas.structSectionForce_NMVV))
        Dim value As New clsSectionShearForce_bas.structSectionForce_NMVV
        value.NEdmax = CSng(max.N)
        value.MEdmax = CSng(max.M)
        value.VEdmax = CSng(max.V)
        value.VpEdmax = CSng(max.Vp)
        value.NEdmin = CSng(min.N)
        value.MEdmin = CSng(min.M)
        value.VEdmin = CSng(min.V)
        value.VpEdmin = CSng(min.Vp)
        list.Add(value)
    End Sub

    ''' <summary>
    ''' The plane of the element: unit normal A, B, C of (P3 − P1) × (P4 − P2) (the diagonals;
    ''' P1, P2, P3 for a three-node element) and its first node as the point x, y, z. An element
    ''' whose nodes are not all read leaves oDirection as it is.
    ''' </summary>
    Public Shared Sub CalculateDirectionData(ByVal oElement As Element, ByVal NodeRepresentations As Dictionary(Of Integer, structNodeCoord), ByRef oDirection As StructNodeDirection)
        Dim p As New List(Of structNodeCoord)
        For Each sNode As String In {oElement.Node1, oElement.Node2, oElement.Node3, oElement.Node4}
            If sNode = Nothing Then Continue For
            If Not NodeRepresentations.ContainsKey(CInt(sNode)) Then Return
            p.Add(NodeRepresentations(CInt(sNode)))
        Next
        If p.Count < 3 Then Return
        Dim q As structNodeCoord = If(p.Count > 3, p(3), p(0))
        Dim ux As Double = p(2).XCoord - p(0).XCoord, uy As Double = p(2).YCoord - p(0).YCoord, uz As Double = p(2).ZCoord - p(0).ZCoord
        Dim vx As Double = q.XCoord - p(1).XCoord, vy As Double = q.YCoord - p(1).YCoord, vz As Double = q.ZCoord - p(1).ZCoord
        Dim a As Double = uy * vz - uz * vy
        Dim b As Double = uz * vx - ux * vz
        Dim c As Double = ux * vy - uy * vx
        Dim l As Double = Math.Sqrt(a * a + b * b + c * c)
        If l = 0 Then Return
        oDirection.A = a / l
        oDirection.B = b / l
        oDirection.C = c / l
        oDirection.x = p(0).XCoord
        oDirection.y = p(0).YCoord
        oDirection.z = p(0).ZCoord
    End Sub
End Class
