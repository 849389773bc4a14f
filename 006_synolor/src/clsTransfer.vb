' Stores node-by-node transfer values as tagged text rows and reads or writes them as a Transfer
' XML document through a buffered file. Each row holds a value kind, a node line, a node and the
' value text, and the kind maps to an XML tag name through a table built in the constructor.
' Callers set AntalNoder first, then pick Id, NodeLine and Node before assigning Value or szValue,
' which appends a row, or before reading Value, which looks one up. writefile emits the rows in
' stored order and adds node line and node tags whenever those change. readfile rebuilds the rows
' by counting node tags.
Option Strict On
Option Explicit On
Imports System.Array
Public Class clsTransfer
    Private m_Node As Short

    Private m_ikol As Short


    ''' <summary>
    ''' One entry of the tag table: a value kind and the XML element name used for it when writing
    ''' and reading.
    ''' </summary>
    Private Structure typeTransferDef
        Dim Id As enumTransfer
        Dim text As String
    End Structure
    ''' <summary>
    ''' Holds 101 entries; the constructor fills the first 28 and keeps the count in
    ''' iAntalTransferDef.
    ''' </summary>
    Private pTransferDef(100) As typeTransferDef


    ''' <summary>
    ''' One stored value. Rows are only appended, and the count is reset by AntalNoder and readfile.
    ''' </summary>
    Private Structure typeTransferRowData
        Dim Id As enumTransfer
        Dim NodeLine As Short
        Dim Node As Short
        Dim szValue As String
    End Structure
    Private Vektor() As typeTransferRowData


    ''' <summary>
    ''' Number of rows in use, and the index where the next appended row goes.
    ''' </summary>
    Private iNumberOfRowsInVektor As Short
    Private m_eid As enumTransfer
    Private File As clsFileXMLBuffert
    Private iAntalTransferDef As Short
    Private m_Antal As Short
    Public WriteOnly Property AntalNoder() As Short
        Set(value As Short)
            Me.m_Antal = value
            ' Room for every tag of every node, e.g. 4 nodes times 28 tags gives upper bound 112.
            ' Set this before storing or reading any row, because Vektor is Nothing until then.
            ' ReDim without Preserve clears rows already held, so the row count is reset too.
            ReDim Vektor(Me.m_Antal * iAntalTransferDef)
            Me.iNumberOfRowsInVektor = 0
        End Set
    End Property
    Private tal As New clsFlyttal
    ''' <summary>
    ''' Highest node number reached by readfile; eof compares against it.
    ''' </summary>
    Private m_iMaxNumberOfRows As Short
    Private m_NodeLine As Short
    ''' <summary>
    ''' Tags the rows appended next and filters Value lookups; writefile emits it as the node line
    ''' tag.
    ''' </summary>
    Public WriteOnly Property NodeLine As Short
        Set(value As Short)
            Me.m_NodeLine = value
        End Set
    End Property
    ''' <summary>
    ''' Under Option Strict the Integer is converted explicitly, and a value outside the Short range
    ''' throws OverflowException.
    ''' </summary>
    Public WriteOnly Property Node() As Integer
        Set(value As Integer)
            Me.m_Node = CType(value, Short)
        End Set
    End Property

    ''' <summary>
    ''' Makes node i current as a side effect and returns True once i passes the last node read. For
    ''' example, after three node tags the maximum is 2, so eof(3) is True, while eof(2) also
    ''' selects node 2.
    ''' </summary>
    Public Function eof(ByVal i As Short) As Boolean
        Me.m_Node = i
        eof = Me.m_Node > Me.m_iMaxNumberOfRows
    End Function
    ''' <summary>
    ''' Clears only the node maximum; the result is never assigned, so it returns False.
    ''' </summary>
    Public Function Reset() As Boolean
        m_iMaxNumberOfRows = 0
    End Function
    Public WriteOnly Property Id() As enumTransfer
        Set(value As enumTransfer)
            Me.m_eid = value
        End Set
    End Property

    Public WriteOnly Property FilePath() As String
        Set(value As String)
            Me.File.FilePath = value
        End Set
    End Property
    Private m_szProjectData_Name As String
    Private m_szProjectData_Line1 As String
    Public WriteOnly Property ProjectData_Name() As String
        Set(value As String)
            Me.m_szProjectData_Name = value
        End Set
    End Property
    Public WriteOnly Property ProjectData_Line1() As String
        Set(value As String)
            Me.m_szProjectData_Line1 = value
        End Set
    End Property
    ''' <summary>
    ''' Name and Line1 come from their properties rather than from rows, so they are written before
    ''' any row.
    ''' </summary>
    Public Function writefile() As Boolean
        Dim Index As Short
        Dim Value As String = ""
        Dim iRowNodeLineLast As Short
        Dim iRowNodeLast As Short
        Call File.SetFirstTag("Transfer")
        Index = FindRowId(enumTransfer.eInfo_ProjectData_Name)
        File.SetItem(Me.pTransferDef(Index).text, Me.m_szProjectData_Name)
        Index = FindRowId(enumTransfer.eInfo_ProjectData_Line1)
        File.SetItem(Me.pTransferDef(Index).text, Me.m_szProjectData_Line1)

        iRowNodeLineLast = -1
        iRowNodeLast = -1
        For i As Integer = 0 To iNumberOfRowsInVektor - 1
            If Vektor(i).NodeLine <> iRowNodeLineLast Then
                iRowNodeLineLast = Vektor(i).NodeLine
                Index = FindRowId(enumTransfer.eTransfer_NodeLine_Id)
                Value = Vektor(i).NodeLine.ToString
                File.SetItem(Me.pTransferDef(Index).text, Value)
            End If
            If Vektor(i).Node <> iRowNodeLast Then
                iRowNodeLast = Vektor(i).Node
                Index = FindRowId(enumTransfer.eTransfer_Node_NodeNumber)
                Value = Vektor(i).Node.ToString
                File.SetItem(Me.pTransferDef(Index).text, Value)
            End If
            Index = FindRowId(Vektor(i).Id)
            File.SetItem(Me.pTransferDef(Index).text, Vektor(i).szValue)
        Next
        Call File.SetFinalTag("Transfer")
        Call File.WriteFile()
        writefile = True


    End Function
    Public Function readfile() As Boolean
        Dim bFound As Boolean
        Dim bGetValue As Boolean
        Dim Value As String = ""
        Dim Tag As String = ""

        ' Starting at -1 makes the first node tag yield node 0; values read before any node tag
        ' are stored with node -1.
        m_Node = -1

        bFound = File.ReadFile()
        If bFound = True Then

            File.Reset()
            ' Loading replaces the rows held, but Vektor keeps the size set by AntalNoder, so it
            ' must fit every value tag in the file.
            iNumberOfRowsInVektor = 0

            Do While (File.eof = False)

                bGetValue = File.GetValue(Tag, Value)
                If bGetValue = True Then

                    For i As Integer = 0 To CInt(Me.iAntalTransferDef)

                        If pTransferDef(i).text = Tag Then

                            ' The node tag's own value is ignored, and nodes are numbered by
                            ' counting these tags in file order. Every other known tag, including
                            ' node line and project info tags, becomes a row.
                            If (pTransferDef(i).Id = enumTransfer.eTransfer_Node_NodeNumber) Then
                                m_Node += 1S
                                m_iMaxNumberOfRows = m_Node

                            Else
                                With Vektor(iNumberOfRowsInVektor)

                                    Vektor(iNumberOfRowsInVektor).Id = Me.pTransferDef(i).Id
                                    Vektor(iNumberOfRowsInVektor).szValue = Value
                                    ' Only Id, text and node are set. NodeLine stays as the slot
                                    ' holds it, which is 0 when AntalNoder cleared the slot.
                                    Vektor(iNumberOfRowsInVektor).Node = m_Node
                                    iNumberOfRowsInVektor += 1S
                                End With

                            End If

                        End If

                    Next

                End If

            Loop

        End If
        readfile = bFound
    End Function
    ''' <summary>
    ''' Table order fixes the index FindRowId returns for each kind. The text values are the XML
    ''' element names, so changing one changes the file format.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        File = New clsFileXMLBuffert

        Me.iAntalTransferDef = 0
        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Id"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_NodeLine_Id
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_NodeNumber"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Node_NodeNumber
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Mmax_M"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Mmax_M
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Mmax_N"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Mmax_N
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Mmax_V"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Mmax_V
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Mmin_M"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Mmin_M
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Mmin_N"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Mmin_N
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Mmin_V"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Mmin_V
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Vmax_M"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Vmax_M
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Vmax_N"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Vmax_N
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Vmax_V"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Vmax_V
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Vmin_M"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Vmin_M
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Vmin_N"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Vmin_N
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_Ultimate_Vmin_V"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Ultimate_Vmin_V
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_ServiceCrackWidth_Mmax_M"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_ServiceCrackWidth_Mmax_M
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_ServiceCrackWidth_Mmax_N"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_ServiceCrackWidth_Mmax_N
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_ServiceCrackWidth_Mmax_V"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_ServiceCrackWidth_Mmax_V
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_ServiceCrackWidth_Mmin_M"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_ServiceCrackWidth_Mmin_M
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_ServiceCrackWidth_Mmin_N"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_ServiceCrackWidth_mMin_N
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_SectionForces_ServiceCrackWidth_Mmin_V"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_ServiceCrackWidth_Mmin_V
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_Geometry_type"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Geometry_type
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_Geometry_h"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Geometry_h
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_Geometry_bw"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Geometry_bw
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_Geometry_Lcoord"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Geometry_x
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "ResultNodeLine_Node_Geometry_Support"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eTransfer_Geometry_support
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "Info_ProjectData_Name"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eInfo_ProjectData_Name
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "Info_ProjectData_Id"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eInfo_ProjectData_Id
        Me.iAntalTransferDef += 1S

        Me.pTransferDef(iAntalTransferDef).text = "Info_ProjectData_Line1"
        Me.pTransferDef(iAntalTransferDef).Id = enumTransfer.eInfo_ProjectData_Line1
        Me.iAntalTransferDef += 1S

        ' Range settings for the converter that Value uses in both directions.
        Me.tal.MinTal = -999999999.0
        Me.tal.MaxTal = 999999999.0
        ' Default path, used until FilePath is set.
        Me.File.FilePath = "transfer.xml"
        Me.m_Antal = 0
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' A linear scan that returns the first row matching the current Id, NodeLine and Node,
    ''' converted from text through tal, or 0 when none matches.
    ''' </summary>
    Public Property Value() As Single
        Get
            Value = 0.0
            For i As Integer = 0 To iNumberOfRowsInVektor - 1
                If (Vektor(i).Id = Me.m_eid And Vektor(i).NodeLine = Me.m_NodeLine And Vektor(i).Node = Me.m_Node) Then
                    Me.tal.txt = Vektor(i).szValue
                    Value = Me.tal.num
                    Exit Property
                End If
            Next
        End Get
        Set(value As Single)
            Me.tal.num = value

            Vektor(Me.iNumberOfRowsInVektor).Id = Me.m_eid
            Vektor(Me.iNumberOfRowsInVektor).szValue = Me.tal.txt
            Vektor(Me.iNumberOfRowsInVektor).NodeLine = Me.m_NodeLine
            Vektor(Me.iNumberOfRowsInVektor).Node = m_Node
            Me.iNumberOfRowsInVektor += 1S

        End Set
    End Property
    ''' <summary>
    ''' Works like the Value setter but stores the text without conversion.
    ''' </summary>
    Public WriteOnly Property szValue() As String
        Set(value As String)
            Vektor(Me.iNumberOfRowsInVektor).Id = Me.m_eid
            Vektor(Me.iNumberOfRowsInVektor).szValue = value
            Vektor(Me.iNumberOfRowsInVektor).NodeLine = Me.m_NodeLine
            Vektor(Me.iNumberOfRowsInVektor).Node = m_Node
            Me.iNumberOfRowsInVektor += 1S
        End Set
    End Property
    ''' <summary>
    ''' A linear search of the tag table. With no match, the implicit return value 0 is returned,
    ''' which is the node line tag's index.
    ''' </summary>
    Private Function FindRowId(ByVal e As enumTransfer) As Short
        For i As Integer = 0 To Me.iAntalTransferDef - 1
            If Me.pTransferDef(i).Id = e Then
                Return CType(i, Short)
            End If
        Next
        Return FindRowId
    End Function
End Class
