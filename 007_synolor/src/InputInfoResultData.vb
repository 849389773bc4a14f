' Maps the ResultData XML element: three string values plus a nested LoadCombNames object holding
' load-combination names. Like the other generated classes, accessors pass values through
' unchanged, so numbers arrive as text and must be converted by callers.
Imports System.Xml.Serialization

''' <remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputInfoResultData

    ''' <summary>
    ''' Free text; no enum restricts which directions are accepted.
    ''' </summary>
    Private lineDirectionField As String

    ''' <summary>
    ''' Held as a string even though named as a value; converting with culture-dependent parsing can
    ''' misread a decimal comma or point.
    ''' </summary>
    Private classAValueField As String

    Private classBValueField As String

    ''' <summary>
    ''' Nested element object; Nothing when the XML lacks LoadCombNames, so check before reading
    ''' Ultimate or the other names.
    ''' </summary>
    Private loadCombNamesField As InputInfoResultDataLoadCombNames

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property LineDirection() As String
        Get
            Return Me.lineDirectionField
        End Get
        Set(value As String)
            Me.lineDirectionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ClassAValue() As String
        Get
            Return Me.classAValueField
        End Get
        Set(value As String)
            Me.classAValueField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ClassBValue() As String
        Get
            Return Me.classBValueField
        End Get
        Set(value As String)
            Me.classBValueField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property LoadCombNames() As InputInfoResultDataLoadCombNames
        Get
            Return Me.loadCombNamesField
        End Get
        Set(value As InputInfoResultDataLoadCombNames)
            Me.loadCombNamesField = value
        End Set
    End Property
End Class
