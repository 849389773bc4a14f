' Keeps every numbered cross-section in one shared table sorted by number, fills and reads it
' through load, save and the COMND wrappers, and prints it as report tables. MakeBz turns a row's
' dimension array into the widths of thin horizontal slices, calling BERNDZ to choose a slice
' count for flanged shapes. IATVR then sums those widths into area, centroid height and second
' moment. Because buffer is Shared, every caller sees the same rows.
Imports System.Collections.Generic
Imports System.Linq

Public Class clsMaterial
	''' <summary>
	''' Sorted by key, so each report table lists the sections in ascending number order.
	''' </summary>
	Public Shared buffer As New SortedDictionary(Of Integer, clsMaterialRow)
    '******************************************************************************
	'
	' Skriver ut tabell med materialdata
	'
	'******************************************************************************
    Public Shared Sub MaterialReport(Optional ByVal bPrintIa As Boolean = False)

		Dim sz() As String
        ' VB names are not case-sensitive, so every asTVR loop variable below reuses this one
        ' declaration.
        Dim AsTVR As KeyValuePair(Of Integer, clsMaterialRow)


        ' With bPrintIa only rows flagged IA are printed, in one table that adds second moment and
        ' area. Otherwise four tables follow for the Matt, Tra, IyArea and StalProfil flags, and a
        ' row with several flags appears in each of them.
        If bPrintIa Then
            sz = {"Tvärsnitt betong..@", "Rekt=1 T-tvr=2  L-tvr=3  Soff=4  Cirk=5  I-tvr=6  Platta=7 ",
                                 "Tvärsnitt... E-modul   h     bw  bfök  tök tsök bfuk tuk  tsuk  I-x *10-8  Area *10-4",
                                 "  nr    typ   GPa      mm    mm   mm   mm   mm   mm   mm   mm        m4       m²  "}
            cyraDex.Doc.BeginTable(10)
            For Each asTVR In clsMaterial.buffer

                With asTVR.Value
                    If .IA Then

						If cyraDex.Doc.PrintHeading(1) Then
							cyraDex.Doc.AddRows(2)

							cyraDex.Doc.AddText(sz(0))
							cyraDex.Doc.AddRows(1)
							cyraDex.Doc.AddText(sz(1))
							cyraDex.Doc.AddRows(1)
							cyraDex.Doc.AddText(sz(2))
							cyraDex.Doc.AddText(sz(3))

						End If
						' IY and Area are recomputed before printing, since this table shows them.
						.CalcIyArea()

                        ' Leaving out the two X spacing items, the 13 formats pair in order with
                        ' the 13 values. Lengths are multiplied by 1000 for the mm columns, IY by
                        ' 10^8 and Area by 10^4 to match the header units, so h = 0.45 prints as
                        ' 450.
                        cyraDex.Doc.AddWrite({ "I4",  "5X", "I2",  "F8.1",  "2X",  "F5.0",  "F5.0",  "F5.0",  "F5.0",  "F5.0",  "F5.0",  "F5.0",  "F5.0",  "F12.1",  "F8.1"},
                                            {AsTVR.Key, .typ, .Emodul * 0.000001, .h * 1000, .bw * 1000, .bfok * 1000, .tok * 1000, .tsok * 1000, .bfuk * 1000, .tuk * 1000, .tsuk * 1000, .IY * 100000000.0, .Area * 10000})
                    End If
                End With
            Next
            cyraDex.Doc.EndTable()
        Else

            sz = {"Tvärsnitt betong..@", "Rekt=1 T-tvr=2  L-tvr=3  Soff=4  Cirk=5  I-tvr=6  Platta=7 ",
                                     "Tvärsnitt... E-modul   h    bw  bfök tök  tsök bfuk tuk  tsuk",
                                     "  nr    typ   GPa      mm   mm   mm   mm   mm   mm   mm   mm "}
            cyraDex.Doc.BeginTable(10)
            For Each asTVR In clsMaterial.buffer

                With asTVR.Value
                    If .Matt Then

                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)

                            cyraDex.Doc.AddText(sz(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sz(1))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sz(2))
                            cyraDex.Doc.AddText(sz(3))

                        End If

						cyraDex.Doc.AddWrite({ "I4",  "5X", "I2",  "F8.1",  "2X",  "F5.0",  "F5.0",  "F5.0",  "F5.0",  "F5.0",  "F5.0",  "F5.0",  "F5.0"},
											{AsTVR.Key, .typ, .Emodul * 0.000001, .h * 1000, .bw * 1000, .bfok * 1000, .tok * 1000, .tsok * 1000, .bfuk * 1000, .tuk * 1000, .tsuk * 1000})

					End If
                End With
            Next
            cyraDex.Doc.EndTable()


            sz = {"Tvärsnitt trä.@",
                                     "Tvärsnitt.................. E-modul    h    bw  ",
                                     "  nr                            GPa    mm   mm "}
            cyraDex.Doc.BeginTable(10)
            For Each asTVR In clsMaterial.buffer

                With asTVR.Value
                    If .Tra Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)

                            cyraDex.Doc.AddText(sz(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sz(1))
                            cyraDex.Doc.AddText(sz(2))
                        End If
                        cyraDex.Doc.AddWrite({ "I4",  "2X", "A",  "T29",  "F8.1",  "F5.0",  "F5.0"},
                                            {asTvr.Key, .Desc, .Emodul * 0.000001, .h * 1000, .bw * 1000})
                    End If
                End With
            Next
            cyraDex.Doc.EndTable()
            sz = {"Tvärsnitt.@",
                      "Tvärsnitt...  E-modul    I-x *10-8    Area *10-4  ",
                      "  nr           GPa          m4           m²       "}
            cyraDex.Doc.BeginTable(5)
            For Each asTVR In clsMaterial.buffer
                With asTVR.Value
                    ' These rows print only stiffness values, so IY and Area are recomputed first.
                    If .IyArea Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)

                            cyraDex.Doc.AddText(sz(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sz(1))
                            cyraDex.Doc.AddText(sz(2))
                        End If
                        .CalcIyArea()
                        cyraDex.Doc.AddWrite({ "I4",  "7X", "F10.1", "F12.1", "F13.1"},
                                             {asTVR.Key, .Emodul * 0.000001, .IY * 100000000.0, .Area * 10000.0})
                    End If
                End With
            Next
            cyraDex.Doc.EndTable()

            sz = {"Tvärsnitt stål.@",
                      "Tvärsnitt...  E-modul  Profil                I-x *10-8    Area *10-4  ",
                      " grupp         GPa                               m4           m²      "}
            cyraDex.Doc.BeginTable(5)
            For Each asTVR In clsMaterial.buffer

				With asTVR.Value
					If .StalProfil Then
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(1)

                            cyraDex.Doc.AddText(sz(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(sz(1))
                            cyraDex.Doc.AddText(sz(2))
                        End If
						.CalcIyArea()
                        cyraDex.Doc.AddWrite({ "I4",  "7X", "F10.1",  "T24", "A",  "T40", "F12.1", "F13.1"},
											{AsTVR.Key, .Emodul * 0.000001, .Desc, .IY * 100000000.0, .Area * 10000.0})
                    End If
                End With
            Next
            cyraDex.Doc.EndTable()
        End If

    End Sub

	''' <summary>
	''' Any COMND other than "LOAD" saves. The result of load is discarded, so a missing key on LOAD
	''' leaves every ByRef argument unchanged.
	''' </summary>
	Public Shared Sub DataAccess(ByRef key_base_1 As Integer, ByRef Desc As String, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single, ByRef COMND As String)
		' This is the old functions MTRLFIL with COMND 'LOAD' or 'SAVE'

		' Load or save data from buffer
		If COMND = "LOAD" Then
            load(key_base_1, Desc, TYP, EM, GM, TVRBUF)
		Else
            save(key_base_1, Desc, TYP, EM, GM, TVRBUF)
        End If

    End Sub


	''' <summary>
	''' With no As clause the function returns Object. True means the key existed and the outputs
	''' were filled; False leaves them as they were passed.
	''' </summary>
	Public Shared Function load(ByVal key_base_1 As Integer, ByRef desc As String, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single)
		' Load data from the buffer

		If buffer.ContainsKey(key_base_1) Then
            Dim dataBufferRow As clsMaterialRow = buffer(key_base_1)
            With dataBufferRow
                desc = .Desc
                TYP = .typ
                EM = .Emodul
                GM = .Gmodul
                TVRBUF = .TvrBuf.ToArray
            End With
			Return True
		Else
			Return False
		End If
	End Function

    ' from modMATR

	Public Shared Function load(ByVal key_base_1 As Integer, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef TVRBUF() As Single) As Object
		If clsMaterial.buffer.ContainsKey(key_base_1) Then
            Dim dataBufferRow As clsMaterialRow = buffer(key_base_1)
            With dataBufferRow
                TYP = .typ
                EM = .Emodul
                TVRBUF = .TvrBuf.ToArray
            End With
			Return True
		Else
			Return False
		End If

	End Function

	''' <summary>
	''' Always returns True. An existing number is overwritten, so the last save for a key wins.
	''' </summary>
	Public Shared Function save(ByVal key_base_1 As Integer, ByVal desc As String, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single)

		Dim dataBufferRow As New clsMaterialRow(TYP, desc, EM, GM, TVRBUF)

		If clsMaterial.buffer.ContainsKey(key_base_1) Then
            buffer(key_base_1) = dataBufferRow
        Else
            clsMaterial.buffer.Add(key_base_1, dataBufferRow)
		End If

		Return True

	End Function

	''' <summary>
	''' Fills BZ(1..NDZ) with slice widths from the bottom up, so BZ must already be sized for the
	''' final NDZ. MATT is indexed from 1, with MATT(1) the total height, and some of its entries
	''' are zeroed here.
	''' </summary>
	Public Shared Sub MakeBz(ByRef TVRTYP As enumMaterialType, ByRef MATT() As Single, ByRef NDZ As Integer, ByRef BZ() As Single, ByRef DZ As Single)

		Dim TZ(0 To 3) As Single
		Dim ks As Single = 0.5 ' coeff for centre of thin slices
		Dim iNDZ As Integer() = {100, 100, 100, 100, 100, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz, clsMaterialRow.MaxNdz}
		Dim Z As Single

		Select Case TVRTYP
			Case enumMaterialType.eRegtangulart, enumMaterialType.eT_tvarsnitt, enumMaterialType.eKant_balk, enumMaterialType.eplatta
				NDZ = 100
			Case Else
				' * Check the number of thin slices
				NDZ = clsMaterialRow.MaxNdz
		End Select

		' Caps the count so that slices are about 0.001 high or more in MATT units: MATT(1) = 0.05
		' gives Min(100, 50, MaxNdz) = 50 slices.
		NDZ = CInt(Math.Min(Math.Min(NDZ, MATT(1) / 0.001), clsMaterialRow.MaxNdz))

		' * Sort out missing values

		Select Case TVRTYP
			' Zeroed flange entries make every flange test in the slice loop false, so each slice
			' of a rectangle or plate gets the web width MATT(2).
			Case enumMaterialType.eRegtangulart, enumMaterialType.eplatta

				For iz1 As Integer = 3 To 8
					MATT(iz1) = 0
				Next
			' Only the bottom flange, its taper and the web remain. BERNDZ may then replace the
			' capped NDZ with a count from MaxNdz - 50 to MaxNdz.
			Case enumMaterialType.eT_tvarsnitt, enumMaterialType.eKant_balk
				For iz1 As Integer = 6 To 8
					MATT(iz1) = 0
				Next

				BERNDZ(MATT(1), MATT(4), NDZ)
			' With the bottom entries zeroed, only the top flange, its taper and the web are
			' formed, and BERNDZ fits the slices to the top flange thickness MATT(7).
			Case enumMaterialType.esoff_balk
				For iz1 As Integer = 3 To 5
					MATT(iz1) = 0
				Next

				BERNDZ(MATT(1), MATT(7), NDZ)
		End Select

		' * Calculate BZ() and Z
		DZ = MATT(1) / NDZ ' DZ = height of a thin slice

		' Below MATT(4) the width is MATT(3). Above it, the width runs linearly from MATT(5) at Z
		' = MATT(4) to MATT(2) at the top, as the ratio goes from 0 to 1 over TZ(1).
		If TVRTYP = enumMaterialType.ePlattbalk Then

			' Avstand till jusering, dvs lägsta punkten i livet.

			TZ(1) = MATT(1) - MATT(4)
			For l As Integer = 1 To NDZ
				Z = (l - ks) * DZ
				If Z < MATT(4) Then
					BZ(l) = MATT(3)
				Else
					BZ(l) = MATT(5) - (MATT(5) - MATT(2)) * ((Z - MATT(4)) / TZ(1))
				End If
			Next
		Else

			For l As Integer = 1 To NDZ
				' Z is the slice midpoint: with MATT(1) = 0.5 and NDZ = 100, DZ = 0.005 and the
				' first centre lies at 0.0025.
				Z = (l - ks) * DZ
				' * Web or single cross section

				If Z < MATT(4) Then ' Bottom flange:
					BZ(l) = MATT(3)
				ElseIf (Z < MATT(4) + MATT(5)) Then ' Tapered part of bottom flange:
					BZ(l) = MATT(3) + (MATT(2) - MATT(3)) * ((Z - MATT(4)) / MATT(5))
				ElseIf (Z > MATT(1) - MATT(7)) Then ' Top flange
					BZ(l) = MATT(6)
				ElseIf (Z > MATT(1) - (MATT(7) + MATT(8))) Then 'Tapered part of top flange
					' The ratio is 0 at Z = MATT(1) - MATT(7), giving MATT(6), and 1 at the lower
					' end of the taper, giving the web width MATT(2).
					BZ(l) = MATT(6) + (MATT(2) - MATT(6)) * ((MATT(1) - (Z + MATT(7))) / MATT(8))
				Else 'Web
					BZ(l) = MATT(2)
				End If
			Next
		End If
	End Sub

	''' <summary>
	''' Tries counts from MaxNdz - 50 to MaxNdz, looking for a slice height that fits T a whole
	''' number of times and fits H as closely as possible.
	''' </summary>
	Public Shared Sub BERNDZ(ByRef H As Single, ByRef T As Single, ByRef NDZ As Integer)
		' * added to calculate before print matr, via main, when value of ndz is needed

		Dim Restdiff As Single
		Dim Hlagra As Single

		Hlagra = H
		For I As Integer = clsMaterialRow.MaxNdz - 50 To clsMaterialRow.MaxNdz
			Restdiff = T / Int(T / H * I)
			Restdiff = Math.Abs(Int(H / Restdiff) * Restdiff - H)
			' The best leftover starts at H, so NDZ keeps its incoming value if no count leaves
			' less than H.
			If Hlagra > Restdiff Then
				Hlagra = Restdiff
				NDZ = I
				If Hlagra < H * 0.00001 Then Exit For
			End If
		Next

	End Sub

	''' <summary>
	''' Recomputes the row's values before copying them out. False on a missing key leaves the
	''' outputs untouched.
	''' </summary>
	Public Shared Function CalcIyArea(ByVal TVRDNR_base_1 As Integer, ByRef EM As Single, ByRef GM As Single, ByRef IY As Single, ByRef AREA As Single) As Boolean

        If clsMaterial.buffer.ContainsKey(TVRDNR_base_1) Then

            Dim dataBufferRow As clsMaterialRow = clsMaterial.buffer.Item(TVRDNR_base_1)

            With dataBufferRow

                .CalcIyArea()
                EM = .Emodul
                GM = .Gmodul
                IY = .IY
                AREA = .Area

            End With

            Return True

        Else
            Return False
        End If

    End Function

	Public Shared Sub IATVR(ByRef BZ() As Single, ByRef DZ As Single, ByRef NDZ As Integer, ByRef IY As Single, ByRef AREA As Single, ByRef ZTP As Single)
		' Calculates the moment of interia and the cross sectional area BZ must be defined
		' before call. Other parameters are returned from this procedure. Hence they must be
		' declared in the calling procedure. Procedure based on old 2 D code computes about YY-axis

		Dim ks As Single = 0.5
		Dim Z As Single
		Dim am As Single
		Dim bm As Single
		Dim CPRIM As Single
		Dim AIM As Single

		AREA = 0
		bm = 0
		CPRIM = 0

		' Midpoint sums give the area and the first and second moments about the bottom edge. The
		' last step moves IY to the centroid ZTP by the parallel-axis rule.
		For l As Integer = 1 To NDZ
			Z = (l - ks) * DZ
			AIM = BZ(l) * DZ
			AREA += AIM
			bm += Z * AIM
			CPRIM += Z * Z * AIM
		Next
		ZTP = bm / AREA
		' A rectangle 0.2 wide and 0.5 high in 100 slices gives AREA 0.1, ZTP 0.25 and IY close to
		' 0.2*0.5^3/12. An all-zero BZ makes ZTP 0/0.
		IY = CPRIM - AREA * CSng(ZTP ^ 2)
	End Sub

	Public Shared Sub Clear()
		' Clears the buffer
		clsMaterial.buffer.Clear()
	End Sub

	Public Shared Sub MTRLFIL(ByRef key_base_1 As Integer, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single, ByRef COMND As String)

		' With Nothing as Desc, a save stores no description and a loaded description is thrown
		' away.
		MTRLFIL(key_base_1, Nothing, TYP, EM, GM, TVRBUF, COMND)

	End Sub

	Public Shared Sub MTRLFIL(ByRef key_base_1 As Integer, ByRef Desc As String, ByRef TYP As enumMaterialType, ByRef EM As Single, ByRef GM As Single, ByRef TVRBUF() As Single, ByRef COMND As String)

		If COMND = "LOAD" Then
            load(key_base_1, Desc, TYP, EM, GM, TVRBUF)
		Else
            save(key_base_1, Desc, TYP, EM, GM, TVRBUF)
		End If


	End Sub


End Class
