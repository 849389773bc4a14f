' Maps the root input-info XML element for XmlSerializer: four header strings plus nested
' ProjectData and ResultData objects. Each property is a bare get/set over a private backing
' field, with no validation, conversion or change notification, so whatever text the XML holds is
' what callers read. Child elements are unqualified, so they must appear without a namespace
' prefix, and the anonymous-type flag means no separate schema type name is emitted.
' DebuggerStepThrough makes the debugger skip these accessors when stepping.
Imports System.Xml.Serialization

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputInfo

    Private softwareProductField As String

    Private softwareVersionField As String

    ''' <summary>
    ''' Date and time stay as raw strings in two separate elements; any parsing or combining into a
    ''' DateTime is left to callers.
    ''' </summary>
    Private fileCreatedDateField As String

    Private fileCreatedTimeField As String

    ''' <summary>
    ''' Nested object for the ProjectData element; stays Nothing when the element is missing, so
    ''' callers must check before reading its members.
    ''' </summary>
    Private projectDataField As InputInfoProjectData

    Private resultDataField As InputInfoResultData

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property SoftwareProduct() As String
        Get
            Return Me.softwareProductField
        End Get
        Set(value As String)
            Me.softwareProductField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property SoftwareVersion() As String
        Get
            Return Me.softwareVersionField
        End Get
        Set(value As String)
            Me.softwareVersionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property FileCreatedDate() As String
        Get
            Return Me.fileCreatedDateField
        End Get
        Set(value As String)
            Me.fileCreatedDateField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property FileCreatedTime() As String
        Get
            Return Me.fileCreatedTimeField
        End Get
        Set(value As String)
            Me.fileCreatedTimeField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ProjectData() As InputInfoProjectData
        Get
            Return Me.projectDataField
        End Get
        Set(value As InputInfoProjectData)
            Me.projectDataField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ResultData() As InputInfoResultData
        Get
            Return Me.resultDataField
        End Get
        Set(value As InputInfoResultData)
            Me.resultDataField = value
        End Set
    End Property
End Class
