Public Class clsEc501
	' Calculation class
	Public Class clsCalc
		' Contains the calculation class
		Public Sub New()
			' New instance of clsCalc
		End Sub

		''' <summary>
		''' Runs through the global cyraDex.Construction, whatever instance owns this clsCalc.
		''' </summary>
		Public Sub Analys()
			' Makes the calculation
			cyraDex.Construction.calc()
		End Sub
	End Class

	' Fields declarations
	Public Calculate As New clsCalc
	Public Section As clsEc5_Section
	Public Material As New clsMaterial
	Public oTrnKrd As New clsTrnKrd
	Public Graphics As New clsGraphics
	Public CombListText As New List(Of String)

	' Publik variables
	Public lNoElement As Integer
	Public visaEfP1KN As Boolean = False
	Public visaDef As Boolean = False
	Public visaKnacklangd As Boolean = True
	Public SectionForce As New clsSectionForceList()
	' Report type
	Dim meRapportTyp As enumRapportTyp

	Private iRecNr As Integer
	Private szStalKval As String
	Private szTyp As String
	Private szId As String
	Private cBuckForh As String
	Private cRot90 As String
	Private cStagad_veka As String
	Private cStagad_Kontinuerligt As String
	Private fLv1 As Single
	Private fLv2 As Single
	Private fLky As Single
	Private fLkz As Single
	Private lAntalSnitt As Integer
	Private fpsi As Single
	Private ffy As Single
	Private fh As Single
	Private fb As Single
	Private ftf As Single
	Private eMomentfordelning As Integer
	Private m_PelarId As Integer = -1
	Private m_MaxGavelPelarLangd As Single
	Private m_MedelGavelPelarLangd As Single

	Public Property Typ() As enumRapportTyp
		Get
			Return meRapportTyp
		End Get
		Set(ByVal value As enumRapportTyp)

			meRapportTyp = value
		End Set
	End Property

	Public ReadOnly Property AntalSnitt As Integer
		' Number of section forces
		Get
			' Reads the live count from SectionForce; lAntalSnitt is not used here.
			AntalSnitt = SectionForce.Antal
		End Get
	End Property

	Public Sub SetIndataParam()
		SectionForce.SetIndataParam()
		Section.SetIndataParam()

	End Sub

	Public Sub GetIndataParam()
		SectionForce.GetIndataParam()
		Section.GetIndataParam()

	End Sub

	''' <summary>
	''' This always returns True. It pushes the input parameters into the objects and recalculates
	''' first.
	''' </summary>
	Public Function CheckModifierad(Optional ByVal bCalc As Boolean = False) As Boolean
		Dim bSkrivInfotext As Boolean = True

		SetIndataParam()
		calc()
		CheckModifierad = bSkrivInfotext
	End Function


	Public Sub New()
		' Initializing
		Section = New clsEc5_Section()
		Section.Lky.num = 3
		Section.Lkz.num = 1
	End Sub

	Public Sub Initialize()
		' Initializing
		calc()
	End Sub

	Public Sub Report()
		' Reports according to selected type

		Select Case meRapportTyp
			Case enumRapportTyp.eRapport_Standard
				cyraDex.Construction.Section.report()
			Case enumRapportTyp.eRapport_Vindlaster
		End Select
	End Sub

	''' <summary>
	''' This works on cyraDex.Construction.Section, not Me.Section. The two are the same only when
	''' this instance is cyraDex.Construction.
	''' </summary>
	Public Sub calc()
		cyraDex.Construction.Section.Calc()
	End Sub

	Public Function DrawGraphichs() As Boolean
		' Draws graphics according to selected type

	End Function

End Class
