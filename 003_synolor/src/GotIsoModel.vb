#Region "Imports"

Imports System.Xml.Serialization

#End Region ' Imports

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputInfo

    ''' <summary>
    ''' All Info values, including FileCreatedDate and FileCreatedTime, stay raw strings. No date
    ''' parsing or format check happens here.
    ''' </summary>
    Private softwareProductField As String

    ''' <summary>
    ''' SoftwareVersion is held as text, so a version such as one with several dotted parts is never
    ''' parsed or compared numerically here.
    ''' </summary>
    Private softwareVersionField As String

    ''' <summary>
    ''' FileCreatedDate keeps whatever text the file holds, so reading a file never fails on a date
    ''' format.
    ''' </summary>
    Private fileCreatedDateField As String

    ''' <summary>
    ''' FileCreatedTime is kept apart from FileCreatedDate; a caller that needs one point in time
    ''' must join and parse the two strings itself.
    ''' </summary>
    Private fileCreatedTimeField As String

    ''' <summary>
    ''' ProjectData and ResultData stay Nothing when the file omits them.
    ''' </summary>
    Private projectDataField As InputInfoProjectData

    ''' <summary>
    ''' ResultData, like ProjectData, starts as Nothing and is filled only when the serializer meets
    ''' a matching child element.
    ''' </summary>
    Private resultDataField As InputInfoResultData

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property SoftwareProduct() As String
        Get
            ' The getter returns the stored reference as it is, with no default filled in, so
            ' Nothing reaches callers unchanged.
            Return Me.softwareProductField
        End Get
        Set(ByVal value As String)
            ' The setter stores the value without any check, so any string, including Nothing, is
            ' accepted.
            Me.softwareProductField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property SoftwareVersion() As String
        Get
            Return Me.softwareVersionField
        End Get
        Set(ByVal value As String)
            ' Because the XmlElement attribute gives no name, the element name is the property
            ' name, and renaming the property changes which XML element it maps to.
            Me.softwareVersionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property FileCreatedDate() As String
        Get
            Return Me.fileCreatedDateField
        End Get
        Set(ByVal value As String)
            ' Assigning a value here only changes the in-memory object; it reaches a file only
            ' when the object is serialized again.
            Me.fileCreatedDateField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property FileCreatedTime() As String
        Get
            Return Me.fileCreatedTimeField
        End Get
        Set(ByVal value As String)
            ' Form Unqualified means the element is read and written without a namespace prefix,
            ' even when the parent type carries a namespace.
            Me.fileCreatedTimeField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ProjectData() As InputInfoProjectData
        Get
            ' Returns the nested object itself, so changes made through it show up in this
            ' InputInfo and in any later serialization.
            Return Me.projectDataField
        End Get
        Set(ByVal value As InputInfoProjectData)
            ' Setting Nothing drops the whole ProjectData element from the next serialized output.
            Me.projectDataField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ResultData() As InputInfoResultData
        Get
            Return Me.resultDataField
        End Get
        Set(ByVal value As InputInfoResultData)
            ' The same holds for ResultData: after this is set to Nothing, none of its values or
            ' its LoadCombNames are written.
            Me.resultDataField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputInfoProjectData

    ''' <summary>
    ''' Project header text. CalculationDate and CalculationTime are plain strings like those in
    ''' Info, and Line1 to Line4 are four separate elements rather than a list.
    ''' </summary>
    Private nameField As String

    ''' <summary>
    ''' Id is text and is never parsed, so an identifier with leading zeros or letters keeps its
    ''' exact form.
    ''' </summary>
    Private idField As String

    ''' <summary>
    ''' CalculationDate is read like FileCreatedDate, with no date conversion, so a badly formed
    ''' date cannot make deserialization fail.
    ''' </summary>
    Private calculationDateField As String

    Private calculationTimeField As String

    Private line1Field As String

    Private line2Field As String

    Private line3Field As String

    ''' <summary>
    ''' Line4 is the last of the four fixed header lines; a fifth line in the file has no property
    ''' to map to.
    ''' </summary>
    Private line4Field As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set(ByVal value As String)
            ' Name is stored without trimming, so leading and trailing spaces read from the
            ' element are kept.
            Me.nameField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property CalculationDate() As String
        Get
            Return Me.calculationDateField
        End Get
        Set(ByVal value As String)
            ' Assigning a new CalculationDate does not update CalculationTime; the two must be
            ' kept in step by the caller.
            Me.calculationDateField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property CalculationTime() As String
        Get
            Return Me.calculationTimeField
        End Get
        Set(ByVal value As String)
            Me.calculationTimeField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Line1() As String
        Get
            Return Me.line1Field
        End Get
        Set(ByVal value As String)
            ' Each LineN property maps to its own element name, so the four values are written in
            ' the order the properties are declared, not in a looped list.
            Me.line1Field = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Line2() As String
        Get
            Return Me.line2Field
        End Get
        Set(ByVal value As String)
            Me.line2Field = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Line3() As String
        Get
            Return Me.line3Field
        End Get
        Set(ByVal value As String)
            Me.line3Field = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Line4() As String
        Get
            Return Me.line4Field
        End Get
        Set(ByVal value As String)
            ' Setting Line4 to Nothing leaves that element out of the written output rather than
            ' writing it empty.
            Me.line4Field = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputInfoResultData

    ''' <summary>
    ''' ClassAValue and ClassBValue are strings. Convert them before comparing them as numbers.
    ''' </summary>
    Private lineDirectionField As String

    ''' <summary>
    ''' ClassAValue is held as text, so a value such as "0.2" must be converted with a fixed culture
    ''' before it is compared, or the decimal separator may be read wrongly.
    ''' </summary>
    Private classAValueField As String

    ''' <summary>
    ''' ClassBValue follows the same rule as ClassAValue and is never checked against it here.
    ''' </summary>
    Private classBValueField As String

    ''' <summary>
    ''' LoadCombNames is a nested object and stays Nothing when its element is absent, so callers
    ''' must test it before reading any name.
    ''' </summary>
    Private loadCombNamesField As InputInfoResultDataLoadCombNames

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property LineDirection() As String
        Get
            ' LineDirection is returned exactly as read, with no set of allowed values enforced.
            Return Me.lineDirectionField
        End Get
        Set(ByVal value As String)
            Me.lineDirectionField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ClassAValue() As String
        Get
            Return Me.classAValueField
        End Get
        Set(ByVal value As String)
            ' Storing a value that is not a number is accepted here and only fails later, when
            ' some caller converts it.
            Me.classAValueField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ClassBValue() As String
        Get
            Return Me.classBValueField
        End Get
        Set(ByVal value As String)
            Me.classBValueField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property LoadCombNames() As InputInfoResultDataLoadCombNames
        Get
            Return Me.loadCombNamesField
        End Get
        Set(ByVal value As InputInfoResultDataLoadCombNames)
            ' Replacing LoadCombNames swaps the whole group of names at once rather than merging
            ' them with the old ones.
            Me.loadCombNamesField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputInfoResultDataLoadCombNames

    ''' <summary>
    ''' Holds one name per result category. Each element is optional and stays Nothing when absent.
    ''' </summary>
    Private ultimateField As String

    ''' <summary>
    ''' ServiceCrackControl and ServiceCrackWidth are separate names, so one category can be present
    ''' while the other is missing.
    ''' </summary>
    Private serviceCrackControlField As String

    Private serviceCrackWidthField As String

    Private fatiguePermanentField As String

    ''' <summary>
    ''' FatigueVariable sits between FatiguePermanent and FatigueCyclic, and output follows that
    ''' declared order.
    ''' </summary>
    Private fatigueVariableField As String

    Private fatigueCyclicField As String

    Private classAField As String

    ''' <summary>
    ''' ClassB matches the ClassBValue element in ResultData by name only; this type never links the
    ''' two.
    ''' </summary>
    Private classBField As String

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Ultimate() As String
        Get
            Return Me.ultimateField
        End Get
        Set(ByVal value As String)
            ' Ultimate is stored as it is given, so two categories may hold the same name without
            ' any duplicate check.
            Me.ultimateField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ServiceCrackControl() As String
        Get
            Return Me.serviceCrackControlField
        End Get
        Set(ByVal value As String)
            Me.serviceCrackControlField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ServiceCrackWidth() As String
        Get
            Return Me.serviceCrackWidthField
        End Get
        Set(ByVal value As String)
            Me.serviceCrackWidthField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property FatiguePermanent() As String
        Get
            Return Me.fatiguePermanentField
        End Get
        Set(ByVal value As String)
            ' Any of these category setters may be given Nothing, which removes that element from
            ' the next written file.
            Me.fatiguePermanentField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property FatigueVariable() As String
        Get
            Return Me.fatigueVariableField
        End Get
        Set(ByVal value As String)
            Me.fatigueVariableField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property FatigueCyclic() As String
        Get
            Return Me.fatigueCyclicField
        End Get
        Set(ByVal value As String)
            Me.fatigueCyclicField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ClassA() As String
        Get
            Return Me.classAField
        End Get
        Set(ByVal value As String)
            Me.classAField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property ClassB() As String
        Get
            Return Me.classBField
        End Get
        Set(ByVal value As String)
            ' ClassB is the last category, and it ends the fixed set of names this type can hold.
            Me.classBField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputNodes

    ''' <summary>
    ''' The node list under Nodes is flattened like InputElements.Element.
    ''' </summary>
    Private nodeField() As Node

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Node")>
    Public Property Node() As Node()
        Get
            ' The XmlElement name "Node" is fixed explicitly, so renaming this property does not
            ' change the element name in the XML. For example, two Node elements directly under
            ' Nodes give an array of length 2 in document order.
            Return Me.nodeField
        End Get
        Set(ByVal value() As Node)
            ' The array reference is stored without copying, so later changes to the caller's
            ' array also change this object.
            Me.nodeField = value
        End Set
    End Property
End Class

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"),
 System.SerializableAttribute(),
 System.Diagnostics.DebuggerStepThroughAttribute(),
 System.ComponentModel.DesignerCategoryAttribute("code"),
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)>
Partial Public Class InputResultNodeLine

    ''' <summary>
    ''' ResultNodeLine carries an Id plus its own flattened Node array, held apart from the array in
    ''' InputNodes.
    ''' </summary>
    Private idField As String

    ''' <summary>
    ''' The field starts as Nothing, so code that builds an instance by hand must assign an array
    ''' before it reads Length.
    ''' </summary>
    Private nodeField() As Node

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)>
    Public Property Id() As String
        Get
            ' Id is returned as text; nothing here ties it to the Id values held in ProjectData.
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    '''<remarks/>
    <System.Xml.Serialization.XmlElementAttribute("Node")>
    Public Property Node() As Node()
        Get
            ' Returns the stored array itself, so editing its items changes this ResultNodeLine
            ' and not the array in InputNodes.
            Return Me.nodeField
        End Get
        Set(ByVal value() As Node)
            ' Assigning the same array to both InputNodes and ResultNodeLine would make them share
            ' items, because neither setter copies the array.
            Me.nodeField = value
        End Set
    End Property
End Class
