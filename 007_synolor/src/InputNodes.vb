' Wraps the repeated Node elements of the Nodes XML element into one array.
Imports System.Xml.Serialization

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputNodes

    ''' <summary>
    ''' XmlElement without an array wrapper: Node elements sit directly under the parent, in file
    ''' order.
    ''' </summary>
    Private nodeField() As Node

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
