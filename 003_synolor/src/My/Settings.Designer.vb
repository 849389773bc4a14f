Option Strict On
Option Explicit On

Namespace My

	<Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
	 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.10.0.0"), _
	 Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
	Partial Friend NotInheritable Class MySettings
		Inherits Global.System.Configuration.ApplicationSettingsBase

		Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

		Public Shared ReadOnly Property [Default]() As MySettings
			Get
				Return defaultInstance
			End Get
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("100")> _
		Public Property MainLeft() As Integer
			Get
				Return CType(Me("MainLeft"), Integer)
			End Get
			Set(ByVal value As Integer)
				Me("MainLeft") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("100")> _
		Public Property MainTop() As Integer
			Get
				Return CType(Me("MainTop"), Integer)
			End Get
			Set(ByVal value As Integer)
				Me("MainTop") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("200")> _
		Public Property MainWidth() As Integer
			Get
				Return CType(Me("MainWidth"), Integer)
			End Get
			Set(ByVal value As Integer)
				Me("MainWidth") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("200")> _
		Public Property MainHeight() As Integer
			Get
				Return CType(Me("MainHeight"), Integer)
			End Get
			Set(ByVal value As Integer)
				Me("MainHeight") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("")> _
		Public Property SectionForcesPath() As String
			Get
				Return CType(Me("SectionForcesPath"), String)
			End Get
			Set(ByVal value As String)
				Me("SectionForcesPath") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("")> _
		Public Property InputFilesPath() As String
			Get
				Return CType(Me("InputFilesPath"), String)
			End Get
			Set(ByVal value As String)
				Me("InputFilesPath") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property PrintSvartvit() As Boolean
			Get
				Return CType(Me("PrintSvartvit"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("PrintSvartvit") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("99")> _
		Public Property PrintAntalSnitt() As String
			Get
				Return CType(Me("PrintAntalSnitt"), String)
			End Get
			Set(ByVal value As String)
				Me("PrintAntalSnitt") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")> _
		Public Property Setting() As Boolean
			Get
				Return CType(Me("Setting"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("Setting") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property omCalcLb() As String
			Get
				Return CType(Me("omCalcLb"), String)
			End Get
			Set(ByVal value As String)
				Me("omCalcLb") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")> _
		Public Property omGeDelning() As Boolean
			Get
				Return CType(Me("omGeDelning"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("omGeDelning") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("")> _
		Public Property SectionPath() As String
			Get
				Return CType(Me("SectionPath"), String)
			End Get
			Set(ByVal value As String)
				Me("SectionPath") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property BendingMax() As Boolean
			Get
				Return CType(Me("BendingMax"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("BendingMax") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property BendingAverage() As Boolean
			Get
				Return CType(Me("BendingAverage"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("BendingAverage") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property ShearMax() As Boolean
			Get
				Return CType(Me("ShearMax"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ShearMax") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property ShearAverage() As Boolean
			Get
				Return CType(Me("ShearAverage"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ShearAverage") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property BendingAmount_min() As Boolean
			Get
				Return CType(Me("BendingAmount_min"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("BendingAmount_min") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property BendingAmount_max() As Boolean
			Get
				Return CType(Me("BendingAmount_max"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("BendingAmount_max") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property ShearAmount() As Boolean
			Get
				Return CType(Me("ShearAmount"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ShearAmount") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property BendingDemand() As Boolean
			Get
				Return CType(Me("BendingDemand"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("BendingDemand") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property BendingSpecification() As Boolean
			Get
				Return CType(Me("BendingSpecification"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("BendingSpecification") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property ULSBendingActingCurves() As Boolean
			Get
				Return CType(Me("ULSBendingActingCurves"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ULSBendingActingCurves") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property SLSBendingCurves() As Boolean
			Get
				Return CType(Me("SLSBendingCurves"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("SLSBendingCurves") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property BendingCoverCurve() As Boolean
			Get
				Return CType(Me("BendingCoverCurve"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("BendingCoverCurve") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property ShowAso() As Boolean
			Get
				Return CType(Me("ShowAso"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ShowAso") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property ULSShear() As Boolean
			Get
				Return CType(Me("ULSShear"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ULSShear") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property ULSShearCurves() As Boolean
			Get
				Return CType(Me("ULSShearCurves"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ULSShearCurves") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property ULSShearDemand() As Boolean
			Get
				Return CType(Me("ULSShearDemand"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ULSShearDemand") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property ShearCoverCurve() As Boolean
			Get
				Return CType(Me("ShearCoverCurve"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ShearCoverCurve") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property FatigueSst() As Boolean
			Get
				Return CType(Me("FatigueSst"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("FatigueSst") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property CalcLb() As Boolean
			Get
				Return CType(Me("CalcLb"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("CalcLb") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")> _
		Public Property ShowSpacing() As Boolean
			Get
				Return CType(Me("ShowSpacing"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ShowSpacing") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("0")> _
		Public Property AmountStep_bending() As String
			Get
				Return CType(Me("AmountStep_bending"), String)
			End Get
			Set(ByVal value As String)
				Me("AmountStep_bending") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("0")> _
		Public Property AmountStep_shear() As String
			Get
				Return CType(Me("AmountStep_shear"), String)
			End Get
			Set(ByVal value As String)
				Me("AmountStep_shear") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property ULSBendingMax() As Boolean
			Get
				Return CType(Me("ULSBendingMax"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ULSBendingMax") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property ULSBendingMin() As Boolean
			Get
				Return CType(Me("ULSBendingMin"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("ULSBendingMin") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property SLSCrackWidthmax() As Boolean
			Get
				Return CType(Me("SLSCrackWidthmax"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("SLSCrackWidthmax") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property SLSCrackWidthmin() As Boolean
			Get
				Return CType(Me("SLSCrackWidthmin"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("SLSCrackWidthmin") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("B500B")> _
		Public Property Reinforcement_top_type() As String
			Get
				Return CType(Me("Reinforcement_top_type"), String)
			End Get
			Set(ByVal value As String)
				Me("Reinforcement_top_type") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("16")> _
		Public Property Reinforcement_top_diam() As Decimal
			Get
				Return CType(Me("Reinforcement_top_diam"), Decimal)
			End Get
			Set(ByVal value As Decimal)
				Me("Reinforcement_top_diam") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("B500B")> _
		Public Property Reinforcement_bot_type() As String
			Get
				Return CType(Me("Reinforcement_bot_type"), String)
			End Get
			Set(ByVal value As String)
				Me("Reinforcement_bot_type") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("16")> _
		Public Property Reinforcement_bot_diam() As Decimal
			Get
				Return CType(Me("Reinforcement_bot_diam"), Decimal)
			End Get
			Set(ByVal value As Decimal)
				Me("Reinforcement_bot_diam") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("B500B")> _
		Public Property Reinforcement_stirrups_type() As String
			Get
				Return CType(Me("Reinforcement_stirrups_type"), String)
			End Get
			Set(ByVal value As String)
				Me("Reinforcement_stirrups_type") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("12")> _
		Public Property Reinforcement_stirrups_diam() As Decimal
			Get
				Return CType(Me("Reinforcement_stirrups_diam"), Decimal)
			End Get
			Set(ByVal value As Decimal)
				Me("Reinforcement_stirrups_diam") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("C30")> _
		Public Property Concrete_class() As String
			Get
				Return CType(Me("Concrete_class"), String)
			End Get
			Set(ByVal value As String)
				Me("Concrete_class") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("0")> _
		Public Property Designsituation() As String
			Get
				Return CType(Me("Designsituation"), String)
			End Get
			Set(ByVal value As String)
				Me("Designsituation") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("35")> _
		Public Property cmTop() As Decimal
			Get
				Return CType(Me("cmTop"), Decimal)
			End Get
			Set(ByVal value As Decimal)
				Me("cmTop") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("35")> _
		Public Property cmBot() As Decimal
			Get
				Return CType(Me("cmBot"), Decimal)
			End Get
			Set(ByVal value As Decimal)
				Me("cmBot") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("32")> _
		Public Property Dmax() As Decimal
			Get
				Return CType(Me("Dmax"), Decimal)
			End Get
			Set(ByVal value As Decimal)
				Me("Dmax") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")> _
		Public Property FsvMax() As Boolean
			Get
				Return CType(Me("FsvMax"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("FsvMax") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("0")> _
		Public Property fywd() As String
			Get
				Return CType(Me("fywd"), String)
			End Get
			Set(ByVal value As String)
				Me("fywd") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")> _
		Public Property Rotate180() As Boolean
			Get
				Return CType(Me("Rotate180"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("Rotate180") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")> _
		Public Property lbd_lbrqd() As String
			Get
				Return CType(Me("lbd_lbrqd"), String)
			End Get
			Set(ByVal value As String)
				Me("lbd_lbrqd") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")> _
		Public Property Al15d() As Boolean
			Get
				Return CType(Me("Al15d"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("Al15d") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("0")> _
		Public Property Alpha() As String
			Get
				Return CType(Me("Alpha"), String)
			End Get
			Set(ByVal value As String)
				Me("Alpha") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("0.4")> _
		Public Property kt() As String
			Get
				Return CType(Me("kt"), String)
			End Get
			Set(ByVal value As String)
				Me("kt") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("1")> _
		Public Property ZetaOk() As Decimal
			Get
				Return CType(Me("ZetaOk"), Decimal)
			End Get
			Set(ByVal value As Decimal)
				Me("ZetaOk") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("1")> _
		Public Property ZetaUk() As Decimal
			Get
				Return CType(Me("ZetaUk"), Decimal)
			End Get
			Set(ByVal value As Decimal)
				Me("ZetaUk") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("1")> _
		Public Property FIeff() As Decimal
			Get
				Return CType(Me("FIeff"), Decimal)
			End Get
			Set(ByVal value As Decimal)
				Me("FIeff") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("0.00020")> _
		Public Property wkmaxOk() As String
			Get
				Return CType(Me("wkmaxOk"), String)
			End Get
			Set(ByVal value As String)
				Me("wkmaxOk") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("0.00020")> _
		Public Property wkmaxUk() As String
			Get
				Return CType(Me("wkmaxUk"), String)
			End Get
			Set(ByVal value As String)
				Me("wkmaxUk") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("90")> _
		Public Property BetaBygel() As Decimal
			Get
				Return CType(Me("BetaBygel"), Decimal)
			End Get
			Set(ByVal value As Decimal)
				Me("BetaBygel") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("2")> _
		Public Property SkarPerBygel() As String
			Get
				Return CType(Me("SkarPerBygel"), String)
			End Get
			Set(ByVal value As String)
				Me("SkarPerBygel") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("1.5")> _
		Public Property Teta() As Decimal
			Get
				Return CType(Me("Teta"), Decimal)
			End Get
			Set(ByVal value As Decimal)
				Me("Teta") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property Graph_ULS_MEd() As Boolean
			Get
				Return CType(Me("Graph_ULS_MEd"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("Graph_ULS_MEd") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property Graph_ULS_NEd() As Boolean
			Get
				Return CType(Me("Graph_ULS_NEd"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("Graph_ULS_NEd") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property Graph_SLS_MEd() As Boolean
			Get
				Return CType(Me("Graph_SLS_MEd"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("Graph_SLS_MEd") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property Graph_SLS_NED() As Boolean
			Get
				Return CType(Me("Graph_SLS_NED"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("Graph_SLS_NED") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property BendingCurves() As Boolean
			Get
				Return CType(Me("BendingCurves"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("BendingCurves") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")> _
		Public Property DoubleSectionsAtSupport() As Boolean
			Get
				Return CType(Me("DoubleSectionsAtSupport"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("DoubleSectionsAtSupport") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("False")> _
		Public Property StoreEnvelopes() As Boolean
			Get
				Return CType(Me("StoreEnvelopes"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("StoreEnvelopes") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("")> _
		Public Property Nad() As String
			Get
				Return CType(Me("Nad"), String)
			End Get
			Set(ByVal value As String)
				Me("Nad") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property IncludeULSBending() As Boolean
			Get
				Return CType(Me("IncludeULSBending"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("IncludeULSBending") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property IncludeULSShear() As Boolean
			Get
				Return CType(Me("IncludeULSShear"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("IncludeULSShear") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property IncludeSLSBending() As Boolean
			Get
				Return CType(Me("IncludeSLSBending"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("IncludeSLSBending") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property IncludeSLSCrackControl() As Boolean
			Get
				Return CType(Me("IncludeSLSCrackControl"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("IncludeSLSCrackControl") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property IncludeFatigue() As Boolean
			Get
				Return CType(Me("IncludeFatigue"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("IncludeFatigue") = value
			End Set
		End Property

		<Global.System.Configuration.UserScopedSettingAttribute(), _
		 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
		 Global.System.Configuration.DefaultSettingValueAttribute("True")> _
		Public Property Graph_Plane() As Boolean
			Get
				Return CType(Me("Graph_Plane"), Boolean)
			End Get
			Set(ByVal value As Boolean)
				Me("Graph_Plane") = value
			End Set
		End Property
	End Class
End Namespace

Namespace My

	<Global.Microsoft.VisualBasic.HideModuleNameAttribute(), _
	 Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
	 Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()> _
	Friend Module MySettingsProperty

		<Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
		Friend ReadOnly Property Settings() As Global.synolor.My.MySettings
			Get
				Return Global.synolor.My.MySettings.Default
			End Get
		End Property
	End Module
End Namespace
