' Keeps reinforcement data in static tables across calls and prints them. ArmeringsArea2ax stores
' two areas per section and stage. ArmeringsAreaYZ_ stores y, z and diameter for each extra bar
' position, and ResArmeringsAreaYZ reads those positions from 1 upward and writes them four to a
' line.
Option Strict Off
Option Explicit On

Imports System.Math

Module basArmeringsAreaax
''' <summary>
''' Slot 1 of the third index holds fAsok and slot 2 holds fAsuk. Commands other than "SAVE" and
''' "LOAD" do nothing.
''' </summary>
Sub ArmeringsArea2ax(ByRef lSnitt As Integer, ByRef lStadie As Integer, ByRef fAsok As Single, ByRef fAsuk As Single, ByRef szCOMND As String)
    ' ******************************************************************
    ' Lagrar armeringsareorna per snitt och stadie.
    ' ******************************************************************

    Const lALokAr = 3
    Const lStadieAntal = 2 ' Bruksstadiet och brottstadiet

    ' Indexes: section 0..100, stage 0..lALokAr (3), value slot up to 2. An index outside these
    ' ranges throws.
    Static fAly(100, lALokAr, lStadieAntal) As Single

    If szCOMND = "SAVE" Then
        fAly(lSnitt, lStadie, 1) = fAsok
        fAly(lSnitt, lStadie, 2) = fAsuk
    ElseIf szCOMND = "LOAD" Then
        fAsok = fAly(lSnitt, lStadie, 1)
        fAsuk = fAly(lSnitt, lStadie, 2)
    End If


End Sub
Sub ArmeringsAreaYZ_(ByRef lLage As Integer, ByRef fYkrd As Single, ByRef fZkrd As Single, ByRef fFi As Single, ByRef szComnd As String)
    ' ******************************************************************
    ' Lagrar y, z och diametern för extra armeringar som skall räknas med.
    ' ******************************************************************
    Const lAntalVal = 3 ' Antal variabler som sparas per armering.
    Const lMaxDreYta As Integer = 400
    ' Values stay 0 until saved, and lLage must be 0..400. A diameter of 0 marks an empty position
    ' for ResArmeringsAreaYZ.
    Static fArm(lAntalVal, lMaxDreYta) As Single

    If (szComnd = "LOAD") Then
        fYkrd = fArm(1, lLage)
        fZkrd = fArm(2, lLage)
        fFi = fArm(3, lLage)
    ElseIf (szComnd = "SAVE") Then
        fArm(1, lLage) = fYkrd
        fArm(2, lLage) = fZkrd
        fArm(3, lLage) = fFi

    End If

End Sub

Sub ResArmeringsAreaYZ()
    Const maxtext = 1

    Dim sText(maxtext) As String
    Dim lyArmSgn As Single
    Dim fYkrd As Single, fzKrd As Single, fFi As Single
    Dim lSnitt As Integer, lStadie As Integer

    Dim fTmp As String
    Dim lb_PrintHeading As Boolean

    sText(0) = "Extra armering [mm]..................................@" ' * Tabellrubrik 1
    sText(1) = "    y     z  fi    y     z  fi    y     z  fi    y     z  fi"

    ' Kontrollera om någon extra armering finns.
    Call ArmeringsAreaYZ_(1, fYkrd, fzKrd, fFi, "LOAD")
    ' Printing happens only when position 1 holds a bar with a diameter above 0.001.
    If (fFi > 0.001) Then

        lb_PrintHeading = True
        lyArmSgn = 1000.0#
        lSnitt = 0
        lStadie = 0
        fTmp = " "
        Dim fTmp2 As String
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(sText(0))
        fTmp2 = Nothing
        cyraDex.Doc.BeginTable(5)

        ' lSnitt counts bar positions and lStadie counts bars on the current line. The loop stops
        ' at the first empty position or after position 400.
        Do

            ' Läs in extraarmeringar.
            lSnitt = lSnitt + 1
            Call ArmeringsAreaYZ_(lSnitt, fYkrd, fzKrd, fFi, "LOAD")

            If Not (fFi > 0.001) Then Exit Do

            ' Skriv ut rubrik på ny sida?
            If (cyraDex.Doc.PrintHeading(1) = True) Then
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(sText(1))
                lb_PrintHeading = False
            End If
            ' Each bar adds y, z and diameter in mm (*1000) to the current line.
            fTmp2 = fTmp2 & cyraDex.Doc.Format_Flyttal((fYkrd * lyArmSgn), 6, 0) _
            & cyraDex.Doc.Format_Flyttal((fzKrd * lyArmSgn), 6, 0) _
            & cyraDex.Doc.Format_Flyttal(fFi * lyArmSgn, 3, 0)
            ' After the fourth bar the line is written. Example: with 6 bars, bars 1 to 4 are
            ' written here and 5 to 6 after the loop.
            If (lStadie = 3) Then
                lStadie = 0
                cyraDex.Doc.AddText(fTmp2)
                fTmp2 = Nothing
            Else
                lStadie = lStadie + 1
            End If

        Loop Until lSnitt >= 400

        ' A nonzero count means a partly filled line is still waiting to be written.
        If (lStadie <> 0) Then
            cyraDex.Doc.AddText(fTmp2)
        End If

        cyraDex.Doc.EndTable()
    End If


End Sub


End Module
