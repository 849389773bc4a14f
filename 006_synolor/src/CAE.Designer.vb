Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
Partial Public Class Mmax

    Private mField As Double

    Private mFieldSpecified As Boolean

    Private nField As Double

    Private nFieldSpecified As Boolean

    Private vField As Double

    Private vFieldSpecified As Boolean

    Private vpField As Double

    Private vpFieldSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property M() As Double
        Get
            Return Me.mField
        End Get
        Set(ByVal value As Double)
            Me.mField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property MSpecified() As Boolean
        Get
            Return Me.mFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property N() As Double
        Get
            Return Me.nField
        End Get
        Set(ByVal value As Double)
            Me.nField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NSpecified() As Boolean
        Get
            Return Me.nFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.nFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property V() As Double
        Get
            Return Me.vField
        End Get
        Set(ByVal value As Double)
            Me.vField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property VSpecified() As Boolean
        Get
            Return Me.vFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.vFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Vp() As Double
        Get
            Return Me.vpField
        End Get
        Set(ByVal value As Double)
            Me.vpField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property VpSpecified() As Boolean
        Get
            Return Me.vpFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.vpFieldSpecified = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
Partial Public Class Mmin

    Private mField As Double

    Private mFieldSpecified As Boolean

    Private nField As Double

    Private nFieldSpecified As Boolean

    Private vField As Double

    Private vFieldSpecified As Boolean

    Private vpField As Double

    Private vpFieldSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property M() As Double
        Get
            Return Me.mField
        End Get
        Set(ByVal value As Double)
            Me.mField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property MSpecified() As Boolean
        Get
            Return Me.mFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property N() As Double
        Get
            Return Me.nField
        End Get
        Set(ByVal value As Double)
            Me.nField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NSpecified() As Boolean
        Get
            Return Me.nFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.nFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property V() As Double
        Get
            Return Me.vField
        End Get
        Set(ByVal value As Double)
            Me.vField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property VSpecified() As Boolean
        Get
            Return Me.vFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.vFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Vp() As Double
        Get
            Return Me.vpField
        End Get
        Set(ByVal value As Double)
            Me.vpField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property VpSpecified() As Boolean
        Get
            Return Me.vpFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.vpFieldSpecified = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
Partial Public Class Vmax

    Private mField As Double

    Private mFieldSpecified As Boolean

    Private nField As Double

    Private nFieldSpecified As Boolean

    Private vField As Double

    Private vFieldSpecified As Boolean

    Private vpField As Double

    Private vpFieldSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property M() As Double
        Get
            Return Me.mField
        End Get
        Set(ByVal value As Double)
            Me.mField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property MSpecified() As Boolean
        Get
            Return Me.mFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property N() As Double
        Get
            Return Me.nField
        End Get
        Set(ByVal value As Double)
            Me.nField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NSpecified() As Boolean
        Get
            Return Me.nFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.nFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property V() As Double
        Get
            Return Me.vField
        End Get
        Set(ByVal value As Double)
            Me.vField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property VSpecified() As Boolean
        Get
            Return Me.vFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.vFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Vp() As Double
        Get
            Return Me.vpField
        End Get
        Set(ByVal value As Double)
            Me.vpField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property VpSpecified() As Boolean
        Get
            Return Me.vpFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.vpFieldSpecified = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
Partial Public Class Vmin

    Private mField As Double

    Private mFieldSpecified As Boolean

    Private nField As Double

    Private nFieldSpecified As Boolean

    Private vField As Double

    Private vFieldSpecified As Boolean

    Private vpField As Double

    Private vpFieldSpecified As Boolean

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property M() As Double
        Get
            Return Me.mField
        End Get
        Set(ByVal value As Double)
            Me.mField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property MSpecified() As Boolean
        Get
            Return Me.mFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.mFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property N() As Double
        Get
            Return Me.nField
        End Get
        Set(ByVal value As Double)
            Me.nField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property NSpecified() As Boolean
        Get
            Return Me.nFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.nFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property V() As Double
        Get
            Return Me.vField
        End Get
        Set(ByVal value As Double)
            Me.vField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property VSpecified() As Boolean
        Get
            Return Me.vFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.vFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Vp() As Double
        Get
            Return Me.vpField
        End Get
        Set(ByVal value As Double)
            Me.vpField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property VpSpecified() As Boolean
        Get
            Return Me.vpFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.vpFieldSpecified = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
Partial Public Class Node

    Private labelField As String

    Private xcoordField As Double

    Private xcoordFieldSpecified As Boolean

    Private ycoordField As Double

    Private ycoordFieldSpecified As Boolean

    Private zcoordField As Double

    Private zcoordFieldSpecified As Boolean

    Private nodeNumberField As String

    Private geometryField As NodeGeometry

    Private sectionForcesField() As NodeSectionForces

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")> _
    Public Property Label() As String
        Get
            Return Me.labelField
        End Get
        Set(ByVal value As String)
            Me.labelField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Xcoord() As Double
        Get
            Return Me.xcoordField
        End Get
        Set(ByVal value As Double)
            Me.xcoordField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property XcoordSpecified() As Boolean
        Get
            Return Me.xcoordFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.xcoordFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Ycoord() As Double
        Get
            Return Me.ycoordField
        End Get
        Set(ByVal value As Double)
            Me.ycoordField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property YcoordSpecified() As Boolean
        Get
            Return Me.ycoordFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.ycoordFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Zcoord() As Double
        Get
            Return Me.zcoordField
        End Get
        Set(ByVal value As Double)
            Me.zcoordField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property ZcoordSpecified() As Boolean
        Get
            Return Me.zcoordFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.zcoordFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property NodeNumber() As String
        Get
            Return Me.nodeNumberField
        End Get
        Set(ByVal value As String)
            Me.nodeNumberField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Geometry() As NodeGeometry
        Get
            Return Me.geometryField
        End Get
        Set(ByVal value As NodeGeometry)
            Me.geometryField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("SectionForces", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property SectionForces() As NodeSectionForces()
        Get
            Return Me.sectionForcesField
        End Get
        Set(ByVal value As NodeSectionForces())
            Me.sectionForcesField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class NodeGeometry

    Private lcoordField As Double

    Private lcoordFieldSpecified As Boolean

    Private tcoordField As Double

    Private tcoordFieldSpecified As Boolean

    Private typeField As Double

    Private typeFieldSpecified As Boolean

    Private hField As Double

    Private hFieldSpecified As Boolean

    Private bwField As Double

    Private bwFieldSpecified As Boolean

    Private supportField As String

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Lcoord() As Double
        Get
            Return Me.lcoordField
        End Get
        Set(ByVal value As Double)
            Me.lcoordField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property LcoordSpecified() As Boolean
        Get
            Return Me.lcoordFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.lcoordFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Tcoord() As Double
        Get
            Return Me.tcoordField
        End Get
        Set(ByVal value As Double)
            Me.tcoordField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property TcoordSpecified() As Boolean
        Get
            Return Me.tcoordFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.tcoordFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property type() As Double
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As Double)
            Me.typeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property typeSpecified() As Boolean
        Get
            Return Me.typeFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.typeFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property h() As Double
        Get
            Return Me.hField
        End Get
        Set(ByVal value As Double)
            Me.hField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property hSpecified() As Boolean
        Get
            Return Me.hFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.hFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property bw() As Double
        Get
            Return Me.bwField
        End Get
        Set(ByVal value As Double)
            Me.bwField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnoreAttribute()> _
    Public Property bwSpecified() As Boolean
        Get
            Return Me.bwFieldSpecified
        End Get
        Set(ByVal value As Boolean)
            Me.bwFieldSpecified = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Support() As String
        Get
            Return Me.supportField
        End Get
        Set(ByVal value As String)
            Me.supportField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class NodeSectionForces

    Private ultimateField() As NodeSectionForcesUltimate

    Private serviceCrackControlField() As NodeSectionForcesServiceCrackControl

    Private serviceCrackWidthField() As NodeSectionForcesServiceCrackWidth

    Private fatiguePermanentField() As NodeSectionForcesFatiguePermanent

    Private fatigueVariableField() As NodeSectionForcesFatigueVariable

    Private fatigueCyclicField() As NodeSectionForcesFatigueCyclic

    Private classAField() As NodeSectionForcesClassA

    Private classBField() As NodeSectionForcesClassB

    <System.Xml.Serialization.XmlElementAttribute("Ultimate", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Ultimate() As NodeSectionForcesUltimate()
        Get
            Return Me.ultimateField
        End Get
        Set(ByVal value As NodeSectionForcesUltimate())
            Me.ultimateField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ServiceCrackControl", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ServiceCrackControl() As NodeSectionForcesServiceCrackControl()
        Get
            Return Me.serviceCrackControlField
        End Get
        Set(ByVal value As NodeSectionForcesServiceCrackControl())
            Me.serviceCrackControlField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ServiceCrackWidth", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ServiceCrackWidth() As NodeSectionForcesServiceCrackWidth()
        Get
            Return Me.serviceCrackWidthField
        End Get
        Set(ByVal value As NodeSectionForcesServiceCrackWidth())
            Me.serviceCrackWidthField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("FatiguePermanent", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property FatiguePermanent() As NodeSectionForcesFatiguePermanent()
        Get
            Return Me.fatiguePermanentField
        End Get
        Set(ByVal value As NodeSectionForcesFatiguePermanent())
            Me.fatiguePermanentField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("FatigueVariable", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property FatigueVariable() As NodeSectionForcesFatigueVariable()
        Get
            Return Me.fatigueVariableField
        End Get
        Set(ByVal value As NodeSectionForcesFatigueVariable())
            Me.fatigueVariableField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("FatigueCyclic", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property FatigueCyclic() As NodeSectionForcesFatigueCyclic()
        Get
            Return Me.fatigueCyclicField
        End Get
        Set(ByVal value As NodeSectionForcesFatigueCyclic())
            Me.fatigueCyclicField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ClassA", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ClassA() As NodeSectionForcesClassA()
        Get
            Return Me.classAField
        End Get
        Set(ByVal value As NodeSectionForcesClassA())
            Me.classAField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute("ClassB", Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property ClassB() As NodeSectionForcesClassB()
        Get
            Return Me.classBField
        End Get
        Set(ByVal value As NodeSectionForcesClassB())
            Me.classBField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class NodeSectionForcesUltimate

    Private mmaxField As Mmax

    Private mminField As Mmin

    Private vmaxField As Vmax

    Private vminField As Vmin

    Public Property Mmax() As Mmax
        Get
            Return Me.mmaxField
        End Get
        Set(ByVal value As Mmax)
            Me.mmaxField = value
        End Set
    End Property

    Public Property Mmin() As Mmin
        Get
            Return Me.mminField
        End Get
        Set(ByVal value As Mmin)
            Me.mminField = value
        End Set
    End Property

    Public Property Vmax() As Vmax
        Get
            Return Me.vmaxField
        End Get
        Set(ByVal value As Vmax)
            Me.vmaxField = value
        End Set
    End Property

    Public Property Vmin() As Vmin
        Get
            Return Me.vminField
        End Get
        Set(ByVal value As Vmin)
            Me.vminField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class NodeSectionForcesServiceCrackControl

    Private mmaxField As Mmax

    Private mminField As Mmin

    Private vmaxField As Vmax

    Private vminField As Vmin

    Public Property Mmax() As Mmax
        Get
            Return Me.mmaxField
        End Get
        Set(ByVal value As Mmax)
            Me.mmaxField = value
        End Set
    End Property

    Public Property Mmin() As Mmin
        Get
            Return Me.mminField
        End Get
        Set(ByVal value As Mmin)
            Me.mminField = value
        End Set
    End Property

    Public Property Vmax() As Vmax
        Get
            Return Me.vmaxField
        End Get
        Set(ByVal value As Vmax)
            Me.vmaxField = value
        End Set
    End Property

    Public Property Vmin() As Vmin
        Get
            Return Me.vminField
        End Get
        Set(ByVal value As Vmin)
            Me.vminField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class NodeSectionForcesServiceCrackWidth

    Private mmaxField As Mmax

    Private mminField As Mmin

    Private vmaxField As Vmax

    Private vminField As Vmin

    Public Property Mmax() As Mmax
        Get
            Return Me.mmaxField
        End Get
        Set(ByVal value As Mmax)
            Me.mmaxField = value
        End Set
    End Property

    Public Property Mmin() As Mmin
        Get
            Return Me.mminField
        End Get
        Set(ByVal value As Mmin)
            Me.mminField = value
        End Set
    End Property

    Public Property Vmax() As Vmax
        Get
            Return Me.vmaxField
        End Get
        Set(ByVal value As Vmax)
            Me.vmaxField = value
        End Set
    End Property

    Public Property Vmin() As Vmin
        Get
            Return Me.vminField
        End Get
        Set(ByVal value As Vmin)
            Me.vminField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class NodeSectionForcesFatiguePermanent

    Private mmaxField As Mmax

    Private mminField As Mmin

    Private vmaxField As Vmax

    Private vminField As Vmin

    Public Property Mmax() As Mmax
        Get
            Return Me.mmaxField
        End Get
        Set(ByVal value As Mmax)
            Me.mmaxField = value
        End Set
    End Property

    Public Property Mmin() As Mmin
        Get
            Return Me.mminField
        End Get
        Set(ByVal value As Mmin)
            Me.mminField = value
        End Set
    End Property

    Public Property Vmax() As Vmax
        Get
            Return Me.vmaxField
        End Get
        Set(ByVal value As Vmax)
            Me.vmaxField = value
        End Set
    End Property

    Public Property Vmin() As Vmin
        Get
            Return Me.vminField
        End Get
        Set(ByVal value As Vmin)
            Me.vminField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class NodeSectionForcesFatigueVariable

    Private mmaxField As Mmax

    Private mminField As Mmin

    Private vmaxField As Vmax

    Private vminField As Vmin

    Public Property Mmax() As Mmax
        Get
            Return Me.mmaxField
        End Get
        Set(ByVal value As Mmax)
            Me.mmaxField = value
        End Set
    End Property

    Public Property Mmin() As Mmin
        Get
            Return Me.mminField
        End Get
        Set(ByVal value As Mmin)
            Me.mminField = value
        End Set
    End Property

    Public Property Vmax() As Vmax
        Get
            Return Me.vmaxField
        End Get
        Set(ByVal value As Vmax)
            Me.vmaxField = value
        End Set
    End Property

    Public Property Vmin() As Vmin
        Get
            Return Me.vminField
        End Get
        Set(ByVal value As Vmin)
            Me.vminField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class NodeSectionForcesFatigueCyclic

    Private mmaxField As Mmax

    Private mminField As Mmin

    Private vmaxField As Vmax

    Private vminField As Vmin

    Public Property Mmax() As Mmax
        Get
            Return Me.mmaxField
        End Get
        Set(ByVal value As Mmax)
            Me.mmaxField = value
        End Set
    End Property

    Public Property Mmin() As Mmin
        Get
            Return Me.mminField
        End Get
        Set(ByVal value As Mmin)
            Me.mminField = value
        End Set
    End Property

    Public Property Vmax() As Vmax
        Get
            Return Me.vmaxField
        End Get
        Set(ByVal value As Vmax)
            Me.vmaxField = value
        End Set
    End Property

    Public Property Vmin() As Vmin
        Get
            Return Me.vminField
        End Get
        Set(ByVal value As Vmin)
            Me.vminField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class NodeSectionForcesClassA

    Private mmaxField As Mmax

    Private mminField As Mmin

    Private vmaxField As Vmax

    Private vminField As Vmin

    Public Property Mmax() As Mmax
        Get
            Return Me.mmaxField
        End Get
        Set(ByVal value As Mmax)
            Me.mmaxField = value
        End Set
    End Property

    Public Property Mmin() As Mmin
        Get
            Return Me.mminField
        End Get
        Set(ByVal value As Mmin)
            Me.mminField = value
        End Set
    End Property

    Public Property Vmax() As Vmax
        Get
            Return Me.vmaxField
        End Get
        Set(ByVal value As Vmax)
            Me.vmaxField = value
        End Set
    End Property

    Public Property Vmin() As Vmin
        Get
            Return Me.vminField
        End Get
        Set(ByVal value As Vmin)
            Me.vminField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class NodeSectionForcesClassB

    Private mmaxField As Mmax

    Private mminField As Mmin

    Private vmaxField As Vmax

    Private vminField As Vmin

    Public Property Mmax() As Mmax
        Get
            Return Me.mmaxField
        End Get
        Set(ByVal value As Mmax)
            Me.mmaxField = value
        End Set
    End Property

    Public Property Mmin() As Mmin
        Get
            Return Me.mminField
        End Get
        Set(ByVal value As Mmin)
            Me.mminField = value
        End Set
    End Property

    Public Property Vmax() As Vmax
        Get
            Return Me.vmaxField
        End Get
        Set(ByVal value As Vmax)
            Me.vmaxField = value
        End Set
    End Property

    Public Property Vmin() As Vmin
        Get
            Return Me.vminField
        End Get
        Set(ByVal value As Vmin)
            Me.vminField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
Partial Public Class Element

    Private labelField As String

    Private typeField As String

    Private node1Field As String

    Private node2Field As String

    Private node3Field As String

    Private node4Field As String

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")> _
    Public Property Label() As String
        Get
            Return Me.labelField
        End Get
        Set(ByVal value As String)
            Me.labelField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
    Public Property Type() As String
        Get
            Return Me.typeField
        End Get
        Set(ByVal value As String)
            Me.typeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")> _
    Public Property Node1() As String
        Get
            Return Me.node1Field
        End Get
        Set(ByVal value As String)
            Me.node1Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")> _
    Public Property Node2() As String
        Get
            Return Me.node2Field
        End Get
        Set(ByVal value As String)
            Me.node2Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")> _
    Public Property Node3() As String
        Get
            Return Me.node3Field
        End Get
        Set(ByVal value As String)
            Me.node3Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified, DataType:="integer")> _
    Public Property Node4() As String
        Get
            Return Me.node4Field
        End Get
        Set(ByVal value As String)
            Me.node4Field = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
 System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
Partial Public Class Input

    Private itemsField() As Object

    <System.Xml.Serialization.XmlElementAttribute("Elements", GetType(InputElements), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
     System.Xml.Serialization.XmlElementAttribute("Info", GetType(InputInfo), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
     System.Xml.Serialization.XmlElementAttribute("Mmax", GetType(Mmax)), _
     System.Xml.Serialization.XmlElementAttribute("Mmin", GetType(Mmin)), _
     System.Xml.Serialization.XmlElementAttribute("Nodes", GetType(InputNodes), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
     System.Xml.Serialization.XmlElementAttribute("ResultNodeLine", GetType(InputResultNodeLine), Form:=System.Xml.Schema.XmlSchemaForm.Unqualified), _
     System.Xml.Serialization.XmlElementAttribute("Vmax", GetType(Vmax)), _
     System.Xml.Serialization.XmlElementAttribute("Vmin", GetType(Vmin))> _
    Public Property Items() As Object()
        Get
            Return Me.itemsField
        End Get
        Set(ByVal value As Object())
            Me.itemsField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.17929"), _
 System.SerializableAttribute(), _
 System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
Partial Public Class InputElements

    Private elementField() As Element

    <System.Xml.Serialization.XmlElementAttribute("Element")> _
    Public Property Element() As Element()
        Get
            Return Me.elementField
        End Get
        Set(ByVal value As Element())
            Me.elementField = value
        End Set
    End Property
End Class
