' Lets the user browse, add, delete and edit the pile-type records in clsPalDataFile.List, with a
' ListBox of their descriptions kept in the same order as that list. The field paldata holds the
' selected record. Selecting a row loads it into the radio buttons and text boxes through
' Update_rbtn, which calls Skriv and SkrivSidomostand so only the frames for the current section
' type and soil type are shown. Each text box writes back in its Validating handler through the
' matching field's Validate method, which can cancel the focus change. OK and Back mark pile data
' as modified, hide the dialog and leave the outcome in Status for the caller.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class dlgPalData
	''' <summary>
	''' Reset to eBreak each time the dialog is shown. Only OK or Back change it to eNext or
	''' ePrevious, so any other way of leaving reports eBreak.
	''' </summary>
	Dim m_Status As enumDialogStatus
	''' <summary>
	''' The record being edited. It is Nothing when the list is empty, and the edit handlers
	''' dereference it without a check.
	''' </summary>
	Dim paldata As clsPalData
	Private ToolTipText As New ToolTip

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Private Sub dlgPalData_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
		cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)


		Dim puelem As clsPalData
		' After Clear the selection is -1, so setting index 0 below raises SelectedIndexChanged,
		' which already runs Update_rbtn before the explicit call on the following lines.
		listPaltyper.Items.Clear()
		For Each puelem In clsPalDataFile.List
			listPaltyper.Items.Add(puelem.desc)
		Next
		If clsPalDataFile.List.Count > 0 Then
			paldata = clsPalDataFile.List.Item(0)
			listPaltyper.SelectedIndex = 0
		Else
			paldata = Nothing
		End If
		ToolTipText.SetToolTip(edtbaddmodul, "Bäddmodulen = 50*cu enligt TVRK bro")
		If paldata IsNot Nothing Then Update_rbtn()
		m_Status = enumDialogStatus.eBreak
	End Sub


	Private Sub btnNy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNy.Click
		Dim myPalTyp As New clsPalData
		' Selecting Count - 1 relies on Add appending the new record to clsPalDataFile.List, so
		' the new ListBox row and the record share an index. The selection change then loads the
		' record into the controls.
		paldata = cyraDex.Construction.Paldatafile.Add(myPalTyp)
		listPaltyper.Items.Add(paldata.desc)
		listPaltyper.SelectedIndex = clsPalDataFile.List.Count - 1
	End Sub

	Private Sub listPaltyper_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listPaltyper.SelectedIndexChanged
		' The ListBox index is used directly as the index into clsPalDataFile.List, so both must
		' stay in the same order. A cleared selection (-1) is ignored.
		If listPaltyper.SelectedIndex <> -1 Then
			paldata = clsPalDataFile.List.Item(listPaltyper.SelectedIndex)
			Update_rbtn()
		End If
	End Sub
	''' <summary>
	''' Soil codes are K, F and I. A code outside these leaves all three soil radios unchecked.
	''' </summary>
	Private Sub Update_rbtn()
		rbtnKohesionsjord.Checked = (paldata.GrTyp.Value = "K")
		rbtnFriktionsjord.Checked = (paldata.GrTyp.Value = "F")
		rbtnInget.Checked = (paldata.GrTyp.Value = "I")
		rbtnRektangular.Checked = (paldata.GetTyp = PalTyper.Rektangular)
		rbtnCirkular.Checked = (paldata.GetTyp = PalTyper.Cirkular)
		rbtnGenerellt.Checked = (paldata.GetTyp = PalTyper.Generell)
		chkInsp.Checked = (paldata.Insp.lValue <> False)
		Skriv()
		SkrivSidomostand()
	End Sub
	Private Sub chkInsp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkInsp.Validating
		' The checkbox state is stored on validation and never blocks leaving the control.
		paldata.Insp.Value = chkInsp.Checked
		e.Cancel = False
	End Sub

	Private Sub edtEmodul_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEmodul.Validating
		' Validate returns the text to show and may set e.Cancel, which keeps focus on invalid
		' input.
		edtEmodul.Text = paldata.Em.Validate(edtEmodul.Text, e.Cancel)
	End Sub
	Private Sub edtGmodul_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtGmodul.Validating
		edtGmodul.Text = paldata.Gm.Validate(edtGmodul.Text, e.Cancel)
	End Sub
	Private Sub edtLengd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtLengd.Validating
		edtLengd.Text = paldata.lengd.Validate(edtLengd.Text, e.Cancel)
	End Sub
	Private Sub edtLfri_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtLfri.Validating
		edtLfri.Text = paldata.LFri.Validate(edtLfri.Text, e.Cancel)
	End Sub
	Private Sub edtBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBx.Validating
		' The Validatemm and txtmm pair handle dimensions entered and shown in millimetres.
		edtBx.Text = paldata.BX.Validatemm(edtBx.Text, e.Cancel)
	End Sub
	Private Sub edtBy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBy.Validating
		edtBy.Text = paldata.BY.Validatemm(edtBy.Text, e.Cancel)
	End Sub
	Private Sub edtDiameter_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDiameter.Validating
		' The diameter is stored in BX, the same field as the rectangular width. Switching between
		' rectangular and circular therefore shows the same value.
		edtDiameter.Text = paldata.BX.Validatemm(edtDiameter.Text, e.Cancel)
	End Sub
	Private Sub edtI_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtI.Validating
		' The general-section fields go through Validatebase rather than Validate.
		edtI.Text = paldata.Ix.Validatebase(edtI.Text, e.Cancel)
	End Sub
	Private Sub edtKv_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtKv.Validating
		edtKv.Text = paldata.Kv.Validatebase(edtKv.Text, e.Cancel)
	End Sub
	Private Sub edtArea_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtArea.Validating
		edtArea.Text = paldata.Area.Validate(edtArea.Text, e.Cancel)
	End Sub
	Private Sub rbtnRektangular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnRektangular.Click
		' Each type radio stores a one-letter code, then Skriv, which reads GetTyp, swaps to the
		' matching frame.
		paldata.Typ.Value = "R"
		Skriv()
	End Sub

	Private Sub rbtnCirkular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnCirkular.Click
		paldata.Typ.Value = "C"
		Skriv()
	End Sub
	Private Sub rbtnGenerellt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnGenerellt.Click
		paldata.Typ.Value = "G"
		Skriv()
	End Sub
	Private Sub edtnh_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtnh.Validating
		edtnh.Text = paldata.nh.Validate(edtnh.Text, e.Cancel)
	End Sub
	Private Sub cmdTiilvaxtfaktor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTiilvaxtfaktor.Click
		' Static help listing example values for the factor edited in edtnh, split by position
		' relative to the groundwater surface and by packing.
		MsgBox("Exempel på värden för tillväxtfaktorn" & vbNewLine & _
			   "för olika relativa lagringstätheter" & vbNewLine & vbNewLine & _
			   "Över grundvattenytan" & vbNewLine & _
			   "Lös     2,5" & vbNewLine & _
			   "Normal  7,0" & vbNewLine & _
			   "Tät    18,0" & vbNewLine & vbNewLine & _
			   "Under grundvattenytan" & vbNewLine & _
			   "Lös     1,5" & vbNewLine & _
			   "Normal  4,5" & vbNewLine & _
			   "Tät    11,0")
	End Sub

	Private Sub edtbaddmodul_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtbaddmodul.Validating
		edtbaddmodul.Text = paldata.kd.Validate(edtbaddmodul.Text, e.Cancel)
	End Sub


	Private Sub rbtnKohesionsjord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnKohesionsjord.Click
		' Soil radios change only GrTyp, so only the soil-dependent frames are refreshed.
		paldata.GrTyp.Value = "K"
		SkrivSidomostand()
	End Sub

	Private Sub rbtnFriktionsjord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnFriktionsjord.Click
		paldata.GrTyp.Value = "F"
		SkrivSidomostand()
	End Sub

	Private Sub rbtnInget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnInget.Click
		paldata.GrTyp.Value = "I"
		SkrivSidomostand()
	End Sub

	''' <summary>
	''' Shows only the frame for the current section type. Each frame is moved 15 units below
	''' rbtnRektangular, so all three share one spot. For example, rbtnRektangular.Top = 40 puts the
	''' visible frame at Top 55.
	''' </summary>
	Private Sub Skriv()
		edtEmodul.Text = paldata.Em.txt
		edtGmodul.Text = paldata.Gm.txt
		edtLengd.Text = paldata.lengd.txt
		edtLfri.Text = paldata.LFri.txt
		frameRektangular.Visible = (paldata.GetTyp = PalTyper.Rektangular)
		frameCirkular.Visible = (paldata.GetTyp = PalTyper.Cirkular)
		frameGenerellt.Visible = (paldata.GetTyp = PalTyper.Generell)
		Select Case paldata.GetTyp
			Case PalTyper.Rektangular
				frameRektangular.Top = rbtnRektangular.Top + 15
				frameRektangular.Left = rbtnRektangular.Left
				edtBx.Text = paldata.BX.txtmm
				edtBy.Text = paldata.BY.txtmm
			Case PalTyper.Cirkular
				frameCirkular.Top = rbtnRektangular.Top + 15
				frameCirkular.Left = rbtnRektangular.Left
				edtDiameter.Text = paldata.BX.txtmm
			Case PalTyper.Generell
				frameGenerellt.Top = rbtnRektangular.Top + 15
				frameGenerellt.Left = rbtnRektangular.Left
				edtI.Text = paldata.Ix.txt
				edtKv.Text = paldata.Kv.txt
				edtArea.Text = paldata.Area.txt
		End Select
	End Sub
	''' <summary>
	''' The bedding-modulus frame shows for K and the growth-factor frame for F. For I, or any other
	''' code, both are hidden and no text is loaded. Frames sit 20 units below rbtnKohesionsjord.
	''' </summary>
	Private Sub SkrivSidomostand()

		frameBeddmodul.Visible = (paldata.GrTyp.Value = "K")
		frametillvaxtfaktor.Visible = (paldata.GrTyp.Value = "F")
		Select Case paldata.GrTyp.Value
			Case "F"
				frametillvaxtfaktor.Top = rbtnKohesionsjord.Top + 20
				frametillvaxtfaktor.Left = rbtnKohesionsjord.Left
				edtnh.Text = paldata.nh.txt
			Case "K"
				frameBeddmodul.Top = rbtnKohesionsjord.Top + 20
				frameBeddmodul.Left = rbtnKohesionsjord.Left
				edtbaddmodul.Text = paldata.kd.txt
		End Select
	End Sub
	Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
		cyraDex.Construction.IndataModifierad = enumPalGruppData.ePaldata
		' Hiding rather than closing keeps the form alive so the caller can read Status
		' afterwards.
		Me.Hide()
		m_Status = enumDialogStatus.eNext
	End Sub
	Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
		' Back flags pile data as modified too, so edits made before going back are still
		' reported.
		cyraDex.Construction.IndataModifierad = enumPalGruppData.ePaldata
		Me.Hide()
		m_Status = enumDialogStatus.ePrevious
	End Sub

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property


    ''' <summary>
    ''' Removes the selected row and its record. The selection then moves to the same index, or to
    ''' the last row if the removed row was last. For example, deleting index 2 of 3 rows leaves 2,
    ''' and Min(2, 1) = 1. The new selection reloads paldata.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
		If listPaltyper.SelectedIndex <> -1 Then
			Dim idx As Integer = listPaltyper.SelectedIndex
			listPaltyper.Items.RemoveAt(idx)
			' paldata is the record for the removed row, because every selection change reassigns
			' it from the same index.
			cyraDex.Construction.Paldatafile.Delete(paldata)
			If listPaltyper.Items.Count > 0 Then
				listPaltyper.SelectedIndex = Math.Min(idx, listPaltyper.Items.Count - 1)
			End If
		End If
	End Sub
End Class
