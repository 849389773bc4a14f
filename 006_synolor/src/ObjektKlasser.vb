''' <summary>
''' Two XML-serializable wrappers around arrays of Node objects: InputNodes holds only the array,
''' while InputResultNodeLine pairs it with an Id element. Because each array property is marked
''' XmlElement("Node"), the serializer writes every entry as its own Node element directly under the
''' parent, with no enclosing array element, and on reading it gathers those elements back into the
''' array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
Global.System.SerializableAttribute(), _
Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Public Class InputNodes
    
    Private nodeField() As Node
    
    <Global.System.Xml.Serialization.XmlElementAttribute("Node")> _
    Public Property Node() As Node()
        Get
            Return Me.nodeField
        End Get
        Set
            Me.nodeField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
Global.System.SerializableAttribute(), _
Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Public Class InputResultNodeLine
    
    Private idField As String
    
    ''' <summary>
    ''' Arrays have a fixed length, so adding a node means building a new array and assigning it
    ''' through the Node property.
    ''' </summary>
    Private nodeField() As Node
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute("Node")> _
    Public Property Node() As Node()
        Get
            Return Me.nodeField
        End Get
        Set
            Me.nodeField = value
        End Set
    End Property
End Class
