' Maps a result node line: an id string plus the Node elements that belong to it, read into an
' array in the order they appear.
Imports System.Xml.Serialization

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputResultNodeLine

    Private idField As String

    ''' <summary>
    ''' Uses the same Node type as InputNodes, so one Node class serves both node lists.
    ''' </summary>
    Private nodeField() As Node

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Node")>
    Public Property Node() As Node()
        Get
            Return Me.nodeField
        End Get
        Set(value As Node())
            Me.nodeField = value
        End Set
    End Property
End Class
