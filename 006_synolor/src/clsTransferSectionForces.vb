' Collects the section forces of frame members and serializes them to an XML input file through
' XmlSerializer. A writing session starts with StartWrite. For each member, the properties are
' set, the Make...SectionForces methods fill the per-section arrays from
' clsFrame.SectionForces.GetSnittkrafter, and SectionForcesToXml turns the nine sections into Node
' objects in nodeList. CreateResultNodeLineXml wraps all collected nodes into one result line in
' inputList, and EndWrite copies that list into Input and writes the file. Node numbers and the
' running length coordinate m_xkrd carry over from member to member and are not reset by
' StartWrite, so members must be written in order along the structure.
Imports System.Xml.Serialization

Public Class clsTransferSectionForces
    ''' <summary>
    ''' Number of sections per member. Arrays declared with this bound have indices 0..9; the
    ''' section data uses 1..9, and index 0 is never read here.
    ''' </summary>
    Private Const m_lAntalSnitt As Integer = 9

    ''' <summary>
    ''' Ultimate results filled by MakeMmaxMminUltimateSectionForces: M, N and V at each section for
    ''' the Mmax set and for the Mmin set.
    ''' </summary>
    Private fUltMmaxMx(m_lAntalSnitt) As Single
    Private fUltMmaxNx(m_lAntalSnitt) As Single
    Private fUltMmaxVx(m_lAntalSnitt) As Single
    Private fUltMminMx(m_lAntalSnitt) As Single
    Private fUltMminNx(m_lAntalSnitt) As Single
    Private fUltMminVx(m_lAntalSnitt) As Single

    ''' <summary>
    ''' Same layout for the Vmax/Vmin results, filled by MakeVmaxVminUltimateSectionForces.
    ''' </summary>
    Private fUltVmaxMx(m_lAntalSnitt) As Single
    Private fUltVmaxNx(m_lAntalSnitt) As Single
    Private fUltVmaxVx(m_lAntalSnitt) As Single
    Private fUltVminMx(m_lAntalSnitt) As Single
    Private fUltVminNx(m_lAntalSnitt) As Single
    Private fUltVminVx(m_lAntalSnitt) As Single

    ''' <summary>
    ''' Same layout for the service crack width combination, filled only when
    ''' m_iLkbServiceCrackWidth is not -1.
    ''' </summary>
    Private fScwMmaxMx(m_lAntalSnitt) As Single
    Private fScwMmaxNx(m_lAntalSnitt) As Single
    Private fScwMmaxVx(m_lAntalSnitt) As Single
    Private fScwMminMx(m_lAntalSnitt) As Single
    Private fScwMminNx(m_lAntalSnitt) As Single
    Private fScwMminVx(m_lAntalSnitt) As Single

    ''' <summary>
    ''' Local section coordinates along the member, overwritten by each Make... call;
    ''' SectionForcesToXml adds m_xkrd to them.
    ''' </summary>
    Private fx(m_lAntalSnitt) As Single

    Dim m_iStang As Integer  'Stång nummer
    Dim m_iLkb As Integer    'Lastkombination

    ''' <summary>
    ''' Running node number, incremented once per section and never reset after construction, so a
    ''' second member written by the same instance gets nodes 10..18.
    ''' </summary>
    Private m_NodeNumber As Int16
    Private m_iLkbUltimate As Int16
    Private m_iLkbServiceCrackWidth As Int16
    ''' <summary>
    ''' Offset of the current member's start along the whole structure; after each member it grows
    ''' by that member's last section coordinate fx(9).
    ''' </summary>
    Private m_xkrd As Single

    Dim m_h As Single
    Dim m_bw As Single
    Dim m_bUpplagLeft As Boolean
    Dim m_bUpplagRight As Boolean
    Private m_eTvrTyp As enumSectionType

    ''' <summary>
    ''' Mode codes passed to GetSnittkrafter; the Mmax/Mmin and Vmax/Vmin fill methods differ only
    ''' in this value and in their target arrays.
    ''' </summary>
    Private Const lMmaxMmin As Integer = 3
    Private Const lVmaxVmin As Integer = 2
    ''' <summary>
    ''' Root object to serialize; created by StartWrite and given its items by EndWrite.
    ''' </summary>
    Private Input As Input
    ''' <summary>
    ''' Top-level items of Input; CreateResultNodeLineXml appends one result line per call.
    ''' </summary>
    Private inputList As New List(Of Object)()
    Private nodeList As New List(Of Node)()

    ''' <summary>
    ''' m_iLkbUltimate and m_iLkbServiceCrackWidth stay at 0 here, so both combinations are read
    ''' unless the crack width one is set to -1.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        'Setting default values for variables

        m_iStang = 0
        m_iLkb = 0
        m_h = 0.5
        m_bw = 0.4
        m_xkrd = 0.0#
        m_NodeNumber = 0
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    WriteOnly Property Stang As Int16
        Set(ByVal value As Int16)
            m_iStang = value
        End Set
    End Property
    WriteOnly Property UpplagLeft As Boolean
        Set(ByVal value As Boolean)
            m_bUpplagLeft = value
        End Set
    End Property
    WriteOnly Property UpplagRight As Boolean
        Set(ByVal value As Boolean)
            m_bUpplagRight = value
        End Set
    End Property
    WriteOnly Property TvrTyp As enumSectionType
        Set(ByVal value As enumSectionType)
            m_eTvrTyp = value
        End Set
    End Property
    WriteOnly Property h As Single
        Set(ByVal value As Single)
            m_h = value
        End Set
    End Property
    WriteOnly Property bw As Single
        Set(ByVal value As Single)
            m_bw = value
        End Set
    End Property
    WriteOnly Property UltimateLkb As Int16
        Set(ByVal value As Int16)
            m_iLkbUltimate = value
        End Set
    End Property

    ''' <summary>
    ''' A value of -1 switches off the crack width results in both
    ''' MakeMmaxMminServiceCrackWidthSectionForces and SectionForcesToXml.
    ''' </summary>
    WriteOnly Property ServiceCrackWidthLkb As Int16
        Set(ByVal value As Int16)
            m_iLkbServiceCrackWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Member and load combination are stored zero-based and passed one-based. For example, Stang 0
    ''' and UltimateLkb 0 request member 1, combination 1. lInit is passed through unchanged by
    ''' reference.
    ''' </summary>
    Public Sub MakeMmaxMminUltimateSectionForces(Optional ByRef lInit As Integer = 1)
        Dim lStang As Integer = m_iStang + 1
        Dim lLkb = m_iLkbUltimate + 1
        clsFrame.SectionForces.GetSnittkrafter(lInit, lMmaxMmin, lStang, lLkb, m_lAntalSnitt, fx, fUltMmaxMx, fUltMmaxNx, fUltMmaxVx, fUltMminMx, fUltMminNx, fUltMminVx)
    End Sub

    Public Sub MakeVmaxVminUltimateSectionForces(Optional ByRef lInit As Integer = 1)
        Dim lStang As Integer = m_iStang + 1
        Dim lLkb = m_iLkbUltimate + 1
        clsFrame.SectionForces.GetSnittkrafter(lInit, lVmaxVmin, lStang, lLkb, m_lAntalSnitt, fx, fUltVmaxMx, fUltVmaxNx, fUltVmaxVx, fUltVminMx, fUltVminNx, fUltVminVx)
    End Sub

    Public Sub MakeMmaxMminServiceCrackWidthSectionForces(Optional ByRef lInit As Integer = 1)
        ' With -1 the crack width arrays are left untouched; SectionForcesToXml tests the same
        ' value, so they are not written.
        If m_iLkbServiceCrackWidth <> -1 Then
            Dim lStang As Integer = m_iStang + 1
            Dim lLkb = m_iLkbServiceCrackWidth + 1

            clsFrame.SectionForces.GetSnittkrafter(lInit, lMmaxMmin, lStang, lLkb, m_lAntalSnitt, fx, fScwMmaxMx, fScwMmaxNx, fScwMmaxVx, fScwMminMx, fScwMminNx, fScwMminVx)
        End If
    End Sub

    ''' <summary>
    ''' Builds an empty node with one SectionForces entry holding one Ultimate and one
    ''' ServiceCrackWidth entry, each with Mmax, Mmin, Vmax and Vmin objects, so SectionForcesToXml
    ''' can assign through index 0 without null checks. The ServiceCrackWidth Vmax and Vmin are
    ''' created but not filled here.
    ''' </summary>
    Private Function InitializeNode(ByVal id As String) As Node

        Dim newNode As New Node()
        newNode.NodeNumber = id

        Dim arrayNodeSectionForces(0) As NodeSectionForces
        newNode.SectionForces = arrayNodeSectionForces
        newNode.SectionForces(0) = New NodeSectionForces

        newNode.Geometry = New NodeGeometry()

        Dim arrayUltimate(0) As NodeSectionForcesUltimate
        newNode.SectionForces(0).Ultimate = arrayUltimate
        newNode.SectionForces(0).Ultimate(0) = New NodeSectionForcesUltimate

        newNode.SectionForces(0).Ultimate(0).Mmax = New Mmax
        newNode.SectionForces(0).Ultimate(0).Mmin = New Mmin
        newNode.SectionForces(0).Ultimate(0).Vmax = New Vmax
        newNode.SectionForces(0).Ultimate(0).Vmin = New Vmin

        Dim arrayScw(0) As NodeSectionForcesServiceCrackWidth
        newNode.SectionForces(0).ServiceCrackWidth = arrayScw
        newNode.SectionForces(0).ServiceCrackWidth(0) = New NodeSectionForcesServiceCrackWidth

        newNode.SectionForces(0).ServiceCrackWidth(0).Mmax = New Mmax
        newNode.SectionForces(0).ServiceCrackWidth(0).Mmin = New Mmin
        newNode.SectionForces(0).ServiceCrackWidth(0).Vmax = New Vmax
        newNode.SectionForces(0).ServiceCrackWidth(0).Vmin = New Vmin

        Return newNode
    End Function

    ''' <summary>
    ''' Starts a new document; nodeList and inputList are emptied, but m_NodeNumber and m_xkrd keep
    ''' counting.
    ''' </summary>
    Public Sub StartWrite()
        Input = Nothing
        Input = New Input()
        inputList.Clear()
        nodeList.Clear()
    End Sub

    ''' <summary>
    ''' Must follow StartWrite, since Input is dereferenced before the Nothing test. Nodes still in
    ''' nodeList reach the file only if CreateResultNodeLineXml ran before.
    ''' </summary>
    Public Sub EndWrite(ByVal path As String)
        Input.Items = inputList.ToArray()
        If Input IsNot Nothing Then
            WriteInputObject(path, Input)
        End If
    End Sub

    ''' <summary>
    ''' Call after the Make... methods for the current member, since it reads the arrays they
    ''' filled.
    ''' </summary>
    Public Sub SectionForcesToXml()
        For k = 1 To m_lAntalSnitt
            m_NodeNumber += 1
            Dim newNode As Node = Nothing
            newNode = InitializeNode(m_NodeNumber)

            newNode.Geometry.type = m_eTvrTyp
            ' Each value is paired with its Specified flag. XmlSerializer writes an optional
            ' value-type member only when that flag is True, so unset values, such as the crack
            ' width forces under -1, are left out of the XML.
            newNode.Geometry.typeSpecified = True
            newNode.Geometry.h = Math.Round(m_h, 2)
            newNode.Geometry.hSpecified = True
            newNode.Geometry.bw = Math.Round(m_bw, 2)
            newNode.Geometry.bwSpecified = True
            ' Example: if the previous member ended at fx(9) = 6.0, m_xkrd is 6.0, and a section
            ' at local 1.5 gets Lcoord 7.5.
            newNode.Geometry.Lcoord = fx(k) + m_xkrd
            newNode.Geometry.LcoordSpecified = True
            ' Support marks go only on the member's end sections: the first section for a left
            ' support, the last for a right one.
            If k = 1 And m_bUpplagLeft Then
                newNode.Geometry.Support = "Y"
            End If
            If k = m_lAntalSnitt And m_bUpplagRight Then
                newNode.Geometry.Support = "Y"
            End If

            ' Values are rounded to two decimals; Math.Round rounds midpoints to even by default.
            newNode.SectionForces(0).Ultimate(0).Mmax.N = Math.Round(fUltMmaxNx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Mmax.NSpecified = True
            newNode.SectionForces(0).Ultimate(0).Mmax.V = Math.Round(fUltMmaxVx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Mmax.VSpecified = True
            newNode.SectionForces(0).Ultimate(0).Mmax.M = Math.Round(fUltMmaxMx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Mmax.MSpecified = True
            newNode.SectionForces(0).Ultimate(0).Mmin.N = Math.Round(fUltMminNx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Mmin.NSpecified = True
            newNode.SectionForces(0).Ultimate(0).Mmin.V = Math.Round(fUltMminVx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Mmin.VSpecified = True
            newNode.SectionForces(0).Ultimate(0).Mmin.M = Math.Round(fUltMminMx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Mmin.MSpecified = True

            newNode.SectionForces(0).Ultimate(0).Vmax.N = Math.Round(fUltVmaxNx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Vmax.NSpecified = True
            newNode.SectionForces(0).Ultimate(0).Vmax.V = Math.Round(fUltVmaxVx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Vmax.VSpecified = True
            newNode.SectionForces(0).Ultimate(0).Vmax.M = Math.Round(fUltVmaxMx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Vmax.MSpecified = True
            newNode.SectionForces(0).Ultimate(0).Vmin.N = Math.Round(fUltVminNx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Vmin.NSpecified = True
            newNode.SectionForces(0).Ultimate(0).Vmin.V = Math.Round(fUltVminVx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Vmin.VSpecified = True
            newNode.SectionForces(0).Ultimate(0).Vmin.M = Math.Round(fUltVminMx(k), 2)
            newNode.SectionForces(0).Ultimate(0).Vmin.MSpecified = True

            ' Under -1 the crack width objects stay empty, and all their Specified flags stay
            ' False.
            If m_iLkbServiceCrackWidth <> -1 Then
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmax.N = Math.Round(fScwMmaxNx(k), 2)
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmax.NSpecified = True
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmax.V = Math.Round(fScwMmaxVx(k), 2)
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmax.VSpecified = True
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmax.M = Math.Round(fScwMmaxMx(k), 2)
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmax.MSpecified = True
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmin.N = Math.Round(fScwMminNx(k), 2)
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmin.NSpecified = True
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmin.V = Math.Round(fScwMminVx(k), 2)
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmin.VSpecified = True
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmin.M = Math.Round(fScwMminMx(k), 2)
                newNode.SectionForces(0).ServiceCrackWidth(0).Mmin.MSpecified = True
            End If

            nodeList.Add(newNode)
        Next
        ' Advances the offset for the next member by this member's last section coordinate.
        m_xkrd = fx(m_lAntalSnitt) + m_xkrd
    End Sub

    Public Sub CreateResultNodeLineXml()
        ' All nodes gathered since StartWrite become one result line with id "1". Calling it again
        ' before StartWrite adds another line with the same id and the same nodes.
        inputList.Add(CreateResultNodeLine("1", nodeList.ToArray()))
    End Sub

    Private Function CreateResultNodeLine(ByVal id As String, nodeList As Node()) As InputResultNodeLine
        Dim InputNode = New InputResultNodeLine()
        InputNode.Id = id
        InputNode.Node = nodeList
        Return InputNode
    End Function
    ''' <summary>
    ''' Overwrites targetFileName (append is False) with the XML form of source. The result is True
    ''' whenever serialization returns; exceptions from the stream or the serializer propagate to
    ''' the caller.
    ''' </summary>
    Public Shared Function WriteInputObject(ByRef targetFileName As String, ByRef source As Input) As Boolean

        Dim xmlSerializer = New XmlSerializer(source.GetType())

        Using objectStreamWriter As IO.StreamWriter = New IO.StreamWriter(targetFileName, False)
            xmlSerializer.Serialize(objectStreamWriter, source)
        End Using
        Return True
    End Function

End Class
