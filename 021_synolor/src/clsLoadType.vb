''' <summary>
''' Keeps a shared, index-keyed table of load-type rows, each with a description and fri/Bunden
''' flags, and wraps one selected type per instance; the derived class supplies the standard table
''' and a colour. Every constructor call runs the derived InitLista, which rebuilds the shared
''' table, so creating an instance discards descriptions or flags loaded or edited earlier.
''' Instances expose the chosen type as 0-based Typ or 1-based Typ_base_1 and look up its text and
''' flag in the table. Changes raise a modified flag that is cleared on its first read. The table is
''' copied to and from the input-parameter store by SetIndataParam and GetIndataParam, and Report
''' prints selected rows into the document.
''' </summary>
Public MustInherit Class clsLoadType_Base
	''' <summary>
	''' Public, but writing mTyp directly skips the modified flag that the Typ setter raises.
	''' </summary>
	Public mTyp As clsLoadType.enumStandard
	Private mModifierad As Boolean
	Public MustOverride ReadOnly Property Farg() As enumFarg
	Protected MustOverride Sub InitLista()
	''' <summary>
	''' Keys run from 0 to Count-1 without gaps; Description, SetIndataParam and Report index it by
	''' position and rely on that.
	''' </summary>
	Public Shared Lista As New Dictionary(Of Integer, clsLoadTypeRow)
	Public Sub New()
		mTyp = clsLoadType.enumStandard.eDeadweight
		mModifierad = False
		' Runs the derived override before the derived constructor body; in clsLoadType this
		' clears and refills the shared table on every construction.
		InitLista()
	End Sub
	Public Shared Function Count() As Integer
		Return Lista.Count
	End Function
	Public Property Typ() As clsLoadType.enumStandard
		Get
			Return mTyp
		End Get
		Set(ByVal Value As clsLoadType.enumStandard)
			' Assigning the current value leaves the modified flag untouched.
			If mTyp = Value Then Exit Property
			Me.Modifierad = True
			mTyp = Value
		End Set
	End Property
	Public ReadOnly Property Text() As String
		Get
			Return (Lista.Item(CType(Typ, Integer)).Desc)
		End Get
	End Property
	''' <summary>
	''' 1-based view of Typ: setting 3 stores Typ 2 (Egentyngd_c), and reading returns Typ plus one.
	''' </summary>
	Public Property Typ_base_1() As Integer
		Get
			Return CType(Typ, Integer) + 1
		End Get
		Set(ByVal Value As Integer)
			Typ = CType(Value - 1, clsLoadType.enumStandard)
		End Set
	End Property
	Public ReadOnly Property bEgenTyngd() As Boolean
		Get
			Return Typ = clsLoadType.enumStandard.eDeadweight
		End Get
	End Property

	Public ReadOnly Property TextFarg() As enumFarg
		Get
			' Picks a readable text colour: black on sand or white, white otherwise; clsLoadType
			' returns black for Farg, so it gets white text.
			Select Case Farg
				Case enumFarg.eSand, enumFarg.eWhite
					Return enumFarg.eBlack
				Case Else
					Return enumFarg.eWhite
			End Select
		End Get
	End Property

	Public Property Fri() As Boolean
		Get
			Return (Lista.Item(CType(Typ, Integer)).fri)
		End Get
		Set(ByVal Value As Boolean)
			' This changes the shared row for this type and keeps any pending modified flag,
			' also setting it when the row's flag actually changed.
			Me.mModifierad = Lista.Item(CType(Typ, Integer)).Modifierad(Value) Or Me.mModifierad
		End Set
	End Property
	Public ReadOnly Property Beskrivning() As String
		Get
			Return (Lista.Item(CType(Typ, Integer)).Beskrivning)
		End Get
	End Property
	Public Shared Property Description() As List(Of String)
		Get
			Dim sList As New List(Of String)
			Dim i As Integer
			' Reads keys 0 to Count-1 in order, so each list position matches its type index.
			For i = 0 To clsLoadType_Base.Lista.Count - 1
				sList.Add(clsLoadType_Base.Lista(i).Desc)
			Next i
			Return sList
		End Get
		Set(ByVal Value As List(Of String))
			Dim i As Integer
			' Value must hold at least Count strings; any extra entries are ignored.
			For i = 0 To clsLoadType_Base.Lista.Count - 1
				clsLoadType_Base.Lista(i).Desc = Value(i)
			Next i
		End Set
	End Property
	Public Sub SetIndataParam()
		Dim i As Integer
		For i = 0 To clsLoadType_Base.Lista.Count - 1
			' Each row writes its text and a "J" or "N" flag at the same index i, which is the
			' layout GetIndataParam reads back.
			cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Text, clsLoadType_Base.Lista(i).Desc, i, 0)
			If clsLoadType_Base.Lista(i).Bunden Then
				cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Bunden, "J", i, 0)
			Else
				cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Bunden, "N", i, 0)
			End If
		Next i
	End Sub
	Public Sub GetIndataParam()
		Dim i As Integer = 0
		' The table is replaced only when index 0 is defined; otherwise the current table stays as
		' it is.
		If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_rad_Text, i, 0) Then
			clsLoadType_Base.Lista.Clear()
			' Reads consecutive indexes and stops at the first undefined one, so a gap in the
			' store truncates the table there.
			Do While cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_rad_Text, i, 0)
				clsLoadType_Base.Lista.Add(i, New clsLoadTypeRow(cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_rad_Text, i, 0), cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_rad_Bunden, i, 0)))
				i += 1
			Loop
		End If
	End Sub
	Public Property Modifierad() As Boolean
		Get
			' Read-and-clear: after a change, the first read returns True and later reads return
			' False until the next change. The Fri setter reads mModifierad directly, so it does
			' not consume the flag.
			If mModifierad Then
				mModifierad = False
				Return True
			Else
				Return False
			End If
		End Get
		Set(ByVal Value As Boolean)
			mModifierad = Value
		End Set
	End Property
	' utilities
	Public Shared Function FRI_base_0(ByVal typ As Integer) As Boolean
		' An index at or above Count returns Nothing, which for a Boolean is False.
		If typ < Lista.Count Then
			Return Lista(typ).fri
		Else
			Return Nothing
		End If
	End Function
	Public Shared Function FRI_base_1(ByVal typ As Integer) As Boolean
		' 1-based: FRI_base_1(1) reads row 0, and typ equal to Count reads the last row.
		If typ <= Lista.Count Then
			Return Lista(typ - 1).fri
		Else
			Return Nothing
		End If
	End Function
	Public Shared Function Text_base_1(ByVal typ As Integer) As String
		If typ <= Lista.Count Then
			Return Lista(typ - 1).Desc
		Else
			Return CStr(Nothing)
		End If
	End Function
	''' <summary>
	''' List holds 0-based type indexes.
	''' </summary>
	Public Shared Sub Report(ByVal List As List(Of Integer))
		Dim szHeading As String = "Definition av laster......................................@"
		Dim szLastFax As String = Nothing
		cyraDex.Doc.BeginTable(5)
		For Each typ As Integer In List
			If cyraDex.Doc.PrintHeading(1) Then
				cyraDex.Doc.AddRows(2)
				cyraDex.Doc.AddText(szHeading)
				cyraDex.Doc.AddRows(1)
			End If
			' Passing typ+1 to the 1-based lookup reads row typ itself. For example, typ 0 prints
			' the number 1, "Egentyngd_a", and "fri" or "bunden" from row 0.
			If FRI_base_1(typ + 1) Then
				cyraDex.Doc.AddWrite(New String() {"I2", "2X", "A", "T35", "A"}, New Object() {(typ + 1), Lista(typ).Desc, "fri"})
			Else
				cyraDex.Doc.AddWrite(New String() {"I2", "2X", "A", "T35", "A"}, New Object() {(typ + 1), Lista(typ).Desc, "bunden"})
			End If
		Next typ
		cyraDex.Doc.EndTable()
	End Sub
End Class
Public Class clsLoadType
	Inherits clsLoadType_Base
	Public Enum enumStandard
		eDeadweight = 0
		Egentyngd_b
		Egentyngd_c
		Egentyngd_d
		Egentyngd_jord
		Belaggning
		Ballast
		Jordtryck_a
		Jordtryck_b
		Vattentryck
		Stodforskjutning
		Krympning
		Spannkraft
		Trafik_LM1_TS
		Trafik_LM1_UDL
		Trafik_LM2
		Typfordon
		GC_bana
		Broms_TS
		Broms_UDL
		Broms_Typfordon
		Centrifugalkraft
		Centrifugalkraft_Typfordon
		Sidokraft_TS
		Sidokraft_UDL
		Sidokraft_Typfordon
		Lastpabank
		Vindpabron
		Vindpatrafik
		Temperaturandring
		Is_stromtryck_a
		Is_stromtryck_b
		Olyckslast_Padrivande
		Olyckslast_Mothallande
		Felaktig
	End Enum
	''' <summary>
	''' Keys equal the enumStandard values 0 to 34, so Text and Fri resolve by casting Typ; Felaktig
	''' maps to the error placeholder text. Every row gets "J", the same text SetIndataParam writes
	''' for a bound row.
	''' </summary>
	Protected Overrides Sub InitLista()
		Lista.Clear()
		Lista.Add(0, New clsLoadTypeRow("Egentyngd_a", "J"))
		Lista.Add(1, New clsLoadTypeRow("Egentyngd_b", "J"))
		Lista.Add(2, New clsLoadTypeRow("Egentyngd_c", "J"))
		Lista.Add(3, New clsLoadTypeRow("Egentyngd_d", "J"))
		Lista.Add(4, New clsLoadTypeRow("Egentyngd_jord", "J"))
		Lista.Add(5, New clsLoadTypeRow("Beläggning", "J"))
		Lista.Add(6, New clsLoadTypeRow("Ballast", "J"))
		Lista.Add(7, New clsLoadTypeRow("Jordtryck_a", "J"))
		Lista.Add(8, New clsLoadTypeRow("Jordtryck_b", "J"))
		Lista.Add(9, New clsLoadTypeRow("Vattentryck", "J"))
		Lista.Add(10, New clsLoadTypeRow("Stödförskjutning", "J"))
		Lista.Add(11, New clsLoadTypeRow("Krympning", "J"))
		Lista.Add(12, New clsLoadTypeRow("Spännkraft", "J"))
		Lista.Add(13, New clsLoadTypeRow("Trafik_LM1_TS", "J"))
		Lista.Add(14, New clsLoadTypeRow("Trafik_LM1_UDL", "J"))
		Lista.Add(15, New clsLoadTypeRow("Trafik_LM2", "J"))
		Lista.Add(16, New clsLoadTypeRow("Typfordon", "J"))
		Lista.Add(17, New clsLoadTypeRow("Last_GC_bana", "J"))
		Lista.Add(18, New clsLoadTypeRow("Broms_TS", "J"))
		Lista.Add(19, New clsLoadTypeRow("Broms_UDL", "J"))
		Lista.Add(20, New clsLoadTypeRow("Broms_typfordon", "J"))
		Lista.Add(21, New clsLoadTypeRow("Centrifugalkraft", "J"))
		Lista.Add(22, New clsLoadTypeRow("Centrifugalk_typfordon", "J"))
		Lista.Add(23, New clsLoadTypeRow("Sidokraft_TS", "J"))
		Lista.Add(24, New clsLoadTypeRow("Sidokraft_UDL", "J"))
		Lista.Add(25, New clsLoadTypeRow("Sidokraft_typfordon", "J"))
		Lista.Add(26, New clsLoadTypeRow("Last_på_bank", "J"))
		Lista.Add(27, New clsLoadTypeRow("Vindlast_på_bron", "J"))
		Lista.Add(28, New clsLoadTypeRow("Vindlast_på_trafik", "J"))
		Lista.Add(29, New clsLoadTypeRow("Temperaturändring", "J"))
		Lista.Add(30, New clsLoadTypeRow("Is_och_strömtryck_a", "J"))
		Lista.Add(31, New clsLoadTypeRow("Is_och_strömtryck_b", "J"))
		Lista.Add(32, New clsLoadTypeRow("Olyckslast_pådrivande", "J"))
		Lista.Add(33, New clsLoadTypeRow("Olyckslast_mothållande", "J"))
		Lista.Add(34, New clsLoadTypeRow("ERROR, text saknas", "J"))
	End Sub
	Public Overrides ReadOnly Property Farg() As enumFarg
		Get
			Return enumFarg.eBlack
		End Get
	End Property
	Public ReadOnly Property bSnowLoad() As Boolean
		Get
			' Always False for this type.
			Return False
		End Get
	End Property
End Class
