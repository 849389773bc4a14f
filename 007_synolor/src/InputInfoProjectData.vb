' Maps the ProjectData XML element: eight string elements covering a name, an id, a calculation
' date and time, and four numbered text lines. Accessors store and return values unchanged, with
' no trimming or length limit, so empty elements read as empty strings and missing ones as
' Nothing. Elements are unqualified and the element names follow the property names, so renaming a
' property changes the XML it reads and writes.
Imports System.Xml.Serialization

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputInfoProjectData

    Private nameField As String

    ''' <summary>
    ''' Id is text, not a number, so leading zeros or letters survive a round trip.
    ''' </summary>
    Private idField As String

    ''' <summary>
    ''' Kept as the exact text from the file with no culture-specific date parsing, matching
    ''' FileCreatedDate in InputInfo, which is also kept as text.
    ''' </summary>
    Private calculationDateField As String

    Private calculationTimeField As String

    ''' <summary>
    ''' Four separate fields rather than an array, so each line maps to its own fixed element Line1
    ''' to Line4 and a fifth line has no place to go.
    ''' </summary>
    Private line1Field As String

    Private line2Field As String

    Private line3Field As String

    Private line4Field As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(value As String)
            Me.nameField = value
        End Set
    End Property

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
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property CalculationDate() As String
        Get
            Return Me.calculationDateField
        End Get
        Set(value As String)
            Me.calculationDateField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property CalculationTime() As String
        Get
            Return Me.calculationTimeField
        End Get
        Set(value As String)
            Me.calculationTimeField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Line1() As String
        Get
            Return Me.line1Field
        End Get
        Set(value As String)
            Me.line1Field = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Line2() As String
        Get
            Return Me.line2Field
        End Get
        Set(value As String)
            Me.line2Field = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Line3() As String
        Get
            Return Me.line3Field
        End Get
        Set(value As String)
            Me.line3Field = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Line4() As String
        Get
            Return Me.line4Field
        End Get
        Set(value As String)
            Me.line4Field = value
        End Set
    End Property
End Class
