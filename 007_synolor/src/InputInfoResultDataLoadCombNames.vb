' Maps the LoadCombNames XML element: eight string elements, one per named category of load
' combination (ultimate, two service crack checks, three fatigue cases and two classes). Every
' property is a plain pass-through to its backing field, so an absent element leaves that name
' Nothing while the others still load. XmlSerializer writes the elements in declaration order, so
' reordering these properties changes the order of the output XML.
Imports System.Xml.Serialization

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputInfoResultDataLoadCombNames

    ''' <summary>
    ''' Name of the ultimate combination, passed through as text.
    ''' </summary>
    Private ultimateField As String

    ''' <summary>
    ''' The two service entries are separate elements, one for crack control and one for crack
    ''' width, and may name different combinations.
    ''' </summary>
    Private serviceCrackControlField As String

    Private serviceCrackWidthField As String

    ''' <summary>
    ''' The three fatigue names, permanent, variable and cyclic, are independent strings; nothing
    ''' here checks that all three are present together.
    ''' </summary>
    Private fatiguePermanentField As String

    Private fatigueVariableField As String

    Private fatigueCyclicField As String

    ''' <summary>
    ''' ClassA and ClassB hold names only; nothing in the code links them to ClassAValue and
    ''' ClassBValue in InputInfoResultData, so callers must pair them.
    ''' </summary>
    Private classAField As String

    Private classBField As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Ultimate() As String
        Get
            Return Me.ultimateField
        End Get
        Set(value As String)
            Me.ultimateField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ServiceCrackControl() As String
        Get
            Return Me.serviceCrackControlField
        End Get
        Set(value As String)
            Me.serviceCrackControlField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ServiceCrackWidth() As String
        Get
            Return Me.serviceCrackWidthField
        End Get
        Set(value As String)
            Me.serviceCrackWidthField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property FatiguePermanent() As String
        Get
            Return Me.fatiguePermanentField
        End Get
        Set(value As String)
            Me.fatiguePermanentField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property FatigueVariable() As String
        Get
            Return Me.fatigueVariableField
        End Get
        Set(value As String)
            Me.fatigueVariableField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property FatigueCyclic() As String
        Get
            Return Me.fatigueCyclicField
        End Get
        Set(value As String)
            Me.fatigueCyclicField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ClassA() As String
        Get
            Return Me.classAField
        End Get
        Set(value As String)
            Me.classAField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ClassB() As String
        Get
            Return Me.classBField
        End Get
        Set(value As String)
            Me.classBField = value
        End Set
    End Property
End Class
