''' <summary>
''' Describes an XML document for XmlSerializer as four plain data classes. InputInfo is the root
''' and holds software and file-creation details, one ProjectData object and one ResultData object.
''' ResultData in turn holds one LoadCombNames object. The classes contain no logic: on reading, the
''' serializer fills each private field through its public property, and on writing it reads the
''' field back through the same property. Every element is mapped by property name with an
''' unqualified form, so child elements carry no namespace. All leaf values, including dates, times
''' and versions, are kept as strings, so nothing is parsed or validated here.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
Global.System.SerializableAttribute(), _
Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Public Class InputInfo
    
    ''' <summary>
    ''' Serializable lets field-based formatters copy these private fields directly, so renaming a
    ''' field changes that format even though the XML names, which come from the properties, stay
    ''' the same.
    ''' </summary>
    Private softwareProductField As String
    
    Private softwareVersionField As String
    
    ''' <summary>
    ''' The creation date stays raw text because the serializer copies element content unchanged;
    ''' whatever format the writer used comes back as is, and an absent element leaves Nothing.
    ''' </summary>
    Private fileCreatedDateField As String
    
    ''' <summary>
    ''' No combined date-and-time value exists here, so a caller needing a moment in time must read
    ''' and join both strings.
    ''' </summary>
    Private fileCreatedTimeField As String
    
    ''' <summary>
    ''' Nothing until a ProjectData element is read or a caller assigns one; when it is Nothing on
    ''' writing, the serializer omits the element rather than writing an empty one.
    ''' </summary>
    Private projectDataField As InputInfoProjectData
    
    ''' <summary>
    ''' The same ownership rule as the project data applies, so reaching ResultData.LoadCombNames
    ''' needs two Nothing checks.
    ''' </summary>
    Private resultDataField As InputInfoResultData
    
    ''' <summary>
    ''' The element name defaults to the property name, so this maps SoftwareProduct; renaming the
    ''' property changes the XML name, and existing files would no longer fill it.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property SoftwareProduct() As String
        Get
            Return Me.softwareProductField
        End Get
        Set
            Me.softwareProductField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Held as text, so ordering versions needs parsing first; compared as strings, "10" sorts
    ''' before "9".
    ''' </summary>
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property SoftwareVersion() As String
        Get
            Return Me.softwareVersionField
        End Get
        Set
            Me.softwareVersionField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property FileCreatedDate() As String
        Get
            Return Me.fileCreatedDateField
        End Get
        Set
            Me.fileCreatedDateField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property FileCreatedTime() As String
        Get
            Return Me.fileCreatedTimeField
        End Get
        Set
            Me.fileCreatedTimeField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The getter returns the stored reference itself, so changes made through it alter this
    ''' InputInfo's project data directly.
    ''' </summary>
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ProjectData() As InputInfoProjectData
        Get
            Return Me.projectDataField
        End Get
        Set
            Me.projectDataField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ResultData() As InputInfoResultData
        Get
            Return Me.resultDataField
        End Get
        Set
            Me.resultDataField = value
        End Set
    End Property
End Class

''' <summary>
''' Project identification and calculation details, nested inside InputInfo as the ProjectData
''' element; AnonymousType means its schema type has no name of its own and is defined inline in
''' that element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
Global.System.SerializableAttribute(), _
Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Public Class InputInfoProjectData
    
    Private nameField As String
    
    Private idField As String
    
    ''' <summary>
    ''' These are separate from FileCreatedDate and FileCreatedTime on the root, so one document can
    ''' carry two differing date and time pairs.
    ''' </summary>
    Private calculationDateField As String
    
    Private calculationTimeField As String
    
    ''' <summary>
    ''' Line1 to Line4 are four fixed elements, not a repeating list, so a fifth text line has no
    ''' place without a new field and property.
    ''' </summary>
    Private line1Field As String
    
    Private line2Field As String
    
    Private line3Field As String
    
    Private line4Field As String
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property CalculationDate() As String
        Get
            Return Me.calculationDateField
        End Get
        Set
            Me.calculationDateField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property CalculationTime() As String
        Get
            Return Me.calculationTimeField
        End Get
        Set
            Me.calculationTimeField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Line1() As String
        Get
            Return Me.line1Field
        End Get
        Set
            Me.line1Field = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Line2() As String
        Get
            Return Me.line2Field
        End Get
        Set
            Me.line2Field = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Line3() As String
        Get
            Return Me.line3Field
        End Get
        Set
            Me.line3Field = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Line4() As String
        Get
            Return Me.line4Field
        End Get
        Set
            Me.line4Field = value
        End Set
    End Property
End Class

''' <summary>
''' Result settings nested as the ResultData element; unlike the project data, this class owns a
''' further object, the load combination names.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
Global.System.SerializableAttribute(), _
Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Public Class InputInfoResultData
    
    Private lineDirectionField As String
    
    ''' <summary>
    ''' ClassAValue and ClassBValue are elements distinct from ClassA and ClassB inside
    ''' LoadCombNames; both pairs exist side by side and are read independently.
    ''' </summary>
    Private classAValueField As String
    
    Private classBValueField As String
    
    ''' <summary>
    ''' Assigning Nothing here drops the whole LoadCombNames element on writing, together with all
    ''' eight names inside it.
    ''' </summary>
    Private loadCombNamesField As InputInfoResultDataLoadCombNames
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property LineDirection() As String
        Get
            Return Me.lineDirectionField
        End Get
        Set
            Me.lineDirectionField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ClassAValue() As String
        Get
            Return Me.classAValueField
        End Get
        Set
            Me.classAValueField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ClassBValue() As String
        Get
            Return Me.classBValueField
        End Get
        Set
            Me.classBValueField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property LoadCombNames() As InputInfoResultDataLoadCombNames
        Get
            Return Me.loadCombNamesField
        End Get
        Set
            Me.loadCombNamesField = value
        End Set
    End Property
End Class

''' <summary>
''' Eight string elements nested as LoadCombNames under ResultData; each property maps one element
''' of the same name, and any element left out of the XML stays Nothing after reading.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
Global.System.SerializableAttribute(), _
Global.System.Diagnostics.DebuggerStepThroughAttribute(), _
Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
Global.System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Public Class InputInfoResultDataLoadCombNames
    
    ''' <summary>
    ''' The names are free text; nothing here checks for duplicates or ties one element to another,
    ''' so two elements may hold the same name.
    ''' </summary>
    Private ultimateField As String
    
    Private serviceCrackControlField As String
    
    Private serviceCrackWidthField As String
    
    Private fatiguePermanentField As String
    
    Private fatigueVariableField As String
    
    Private fatigueCyclicField As String
    
    Private classAField As String
    
    Private classBField As String
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Ultimate() As String
        Get
            Return Me.ultimateField
        End Get
        Set
            Me.ultimateField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ServiceCrackControl() As String
        Get
            Return Me.serviceCrackControlField
        End Get
        Set
            Me.serviceCrackControlField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ServiceCrackWidth() As String
        Get
            Return Me.serviceCrackWidthField
        End Get
        Set
            Me.serviceCrackWidthField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property FatiguePermanent() As String
        Get
            Return Me.fatiguePermanentField
        End Get
        Set
            Me.fatiguePermanentField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property FatigueVariable() As String
        Get
            Return Me.fatigueVariableField
        End Get
        Set
            Me.fatigueVariableField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property FatigueCyclic() As String
        Get
            Return Me.fatigueCyclicField
        End Get
        Set
            Me.fatigueCyclicField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ClassA() As String
        Get
            Return Me.classAField
        End Get
        Set
            Me.classAField = value
        End Set
    End Property
    
    <Global.System.Xml.Serialization.XmlElementAttribute(Form:=Global.System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ClassB() As String
        Get
            Return Me.classBField
        End Get
        Set
            Me.classBField = value
        End Set
    End Property
End Class
