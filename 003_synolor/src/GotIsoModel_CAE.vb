' Classes that XmlSerializer maps onto an XML input document. Input is the root: its Items array
' holds a mix of child kinds in the order they appear, and each child's element name picks the
' type it is read into. InputElements wraps the repeated Element entries. Each Element carries a
' label, a type and four node fields as text. The three NodeSectionForces classes share one shape,
' four properties for Mmax, Mmin, Vmax and Vmin, and every property only reads or writes its
' backing field, so nothing is checked or converted on the way in or out.
#Region "Imports"

Imports System.Xml.Serialization

#End Region ' Imports

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class NodeSectionForcesFatigueCyclic

    ''' <summary>
    ''' Each field holds what the serializer assigned. A child element missing from the XML leaves
    ''' its field Nothing, so readers must test for Nothing before use.
    ''' </summary>
    Private mmaxField As Mmax

    Private mminField As Mmin

    Private vmaxField As Vmax

    Private vminField As Vmin

    '''<remarks/>
    Public Property Mmax() As Mmax
        Get
            ' The getter hands back the stored reference unchanged; no default object is created
            ' when the field is Nothing.
            Return Me.mmaxField
        End Get
        Set(ByVal value As Mmax)
            Me.mmaxField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Mmin() As Mmin
        Get
            Return Me.mminField
        End Get
        Set(ByVal value As Mmin)
            Me.mminField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Vmax() As Vmax
        Get
            Return Me.vmaxField
        End Get
        Set(ByVal value As Vmax)
            Me.vmaxField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Vmin() As Vmin
        Get
            Return Me.vminField
        End Get
        Set(ByVal value As Vmin)
            Me.vminField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class NodeSectionForcesClassA

    ''' <summary>
    ''' The fields and properties are the same as in NodeSectionForcesFatigueCyclic, but the classes
    ''' share no base type, so code that handles both must handle each type on its own.
    ''' </summary>
    Private mmaxField As Mmax

    Private mminField As Mmin

    Private vmaxField As Vmax

    Private vminField As Vmin

    '''<remarks/>
    Public Property Mmax() As Mmax
        Get
            Return Me.mmaxField
        End Get
        Set(ByVal value As Mmax)
            Me.mmaxField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Mmin() As Mmin
        Get
            Return Me.mminField
        End Get
        Set(ByVal value As Mmin)
            Me.mminField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Vmax() As Vmax
        Get
            Return Me.vmaxField
        End Get
        Set(ByVal value As Vmax)
            Me.vmaxField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Vmin() As Vmin
        Get
            Return Me.vminField
        End Get
        Set(ByVal value As Vmin)
            Me.vminField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class NodeSectionForcesClassB

    ''' <summary>
    ''' The same four-field shape again as a separate type; a fourth set of forces would need its
    ''' own class of this form.
    ''' </summary>
    Private mmaxField As Mmax

    Private mminField As Mmin

    Private vmaxField As Vmax

    Private vminField As Vmin

    '''<remarks/>
    Public Property Mmax() As Mmax
        Get
            Return Me.mmaxField
        End Get
        Set(ByVal value As Mmax)
            Me.mmaxField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Mmin() As Mmin
        Get
            Return Me.mminField
        End Get
        Set(ByVal value As Mmin)
            Me.mminField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Vmax() As Vmax
        Get
            Return Me.vmaxField
        End Get
        Set(ByVal value As Vmax)
            Me.vmaxField = value
        End Set
    End Property

    '''<remarks/>
    Public Property Vmin() As Vmin
        Get
            Return Me.vminField
        End Get
        Set(ByVal value As Vmin)
            Me.vminField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True),
 System.Xml.Serialization.XmlRootAttribute(Namespace:="", IsNullable:=False)>
Partial Public Class Element

    ''' <summary>
    ''' Label and the node fields are stored as String although they are serialized with DataType
    ''' integer. Callers must parse them into numbers themselves, and parsing fails on text that is
    ''' not a whole number. The Unqualified form means these child elements are written and read
    ''' without a namespace.
    ''' </summary>
    Private labelField As String

    Private typeField As String

    Private node1Field As String

    Private node2Field As String

    Private node3Field As String

    ''' <summary>
    ''' Node4 is an ordinary String like the other three, so any of the four may be Nothing when its
    ''' element is absent.
    ''' </summary>
    Private node4Field As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")>
    Public Property Label() As String
        Get
            Return Me.labelField
        End Get
        Set(ByVal value As String)
            Me.labelField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Type() As String
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As String)
            Me.typeField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")>
    Public Property Node1() As String
        Get
            Return Me.node1Field
        End Get
        Set(ByVal value As String)
            Me.node1Field = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")>
    Public Property Node2() As String
        Get
            Return Me.node2Field
        End Get
        Set(ByVal value As String)
            Me.node2Field = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")>
    Public Property Node3() As String
        Get
            Return Me.node3Field
        End Get
        Set(ByVal value As String)
            Me.node3Field = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")>
    Public Property Node4() As String
        Get
            Return Me.node4Field
        End Get
        Set(ByVal value As String)
            Me.node4Field = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True),
 System.Xml.Serialization.XmlRootAttribute(Namespace:="", IsNullable:=False)>
Partial Public Class Input

    ''' <summary>
    ''' The XmlElement attributes on Items form a name-to-type table. When reading, an element named
    ''' Nodes becomes an InputNodes, an element named Mmax becomes an Mmax, and so on. When writing,
    ''' each item is emitted under the name mapped to its runtime type, so an item of a type not in
    ''' the list makes serialization fail. Readers find a given part by testing each item's type,
    ''' for example with TypeOf ... Is.
    ''' </summary>
    Private itemsField() As Object

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Elements", GetType(InputElements), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),
     System.Xml.Serialization.XmlElementAttribute("Info", GetType(InputInfo), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),
     System.Xml.Serialization.XmlElementAttribute("Mmax", GetType(Mmax)),
     System.Xml.Serialization.XmlElementAttribute("Mmin", GetType(Mmin)),
     System.Xml.Serialization.XmlElementAttribute("Nodes", GetType(InputNodes), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),
     System.Xml.Serialization.XmlElementAttribute("ResultNodeLine", GetType(InputResultNodeLine), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified),
     System.Xml.Serialization.XmlElementAttribute("Vmax", GetType(Vmax)),
     System.Xml.Serialization.XmlElementAttribute("Vmin", GetType(Vmin))>
    Public Property Items() As Object()
        Get
            ' Returns the array itself, so a caller that changes an entry changes this Input.
            Return Me.itemsField
        End Get
        Set(ByVal value() As Object)
            ' Replaces the whole Items array. Mixed kinds may repeat or come in any order; nothing
            ' here limits them to one each.
            Me.itemsField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputElements

    ''' <summary>
    ''' Each Element child under Elements becomes one array entry, in the order the children appear
    ''' in the XML.
    ''' </summary>
    Private elementField() As Element

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Element")>
    Public Property Element() As Element()
        Get
            ' Callers get the live array, so changes to its entries change this object.
            Return Me.elementField
        End Get
        Set(ByVal value() As Element)
            ' The setter keeps the array reference as given, so later edits to that array show
            ' through this property. Duplicate labels are not rejected.
            Me.elementField = value
        End Set
    End Property
End Class

