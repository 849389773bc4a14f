Partial Public Class clsInputParam
    ' Den typ som anges av Id avgör vilken
    ' datatyp som används av pInData.
    ' Alla parametrar som användes av mer än en
    ' funktion skall ha samma datatyp i
    ' alla funktioner.
    Protected Structure typeInParDef
        Dim Id As enumInPar
        Dim datatyp As enumDataTyper
        ''' <summary>
        ''' Besides being the printed description, text is the key template: SkrivIndataBuffert
        ''' fills its Rad##, Idx### and Kol## placeholders to make the file key, and LasIndataFil
        ''' matches folded file keys against it exactly.
        ''' </summary>
        Dim text As String ' Beskrivning, används bl.a. i utskrift.
        Public Sub New(Id As enumInPar, datatyp As enumDataTyper, text As String)
            Me.Id = Id
            Me.datatyp = datatyp
            Me.text = text
        End Sub
    End Structure

    ''' <summary>
    ''' One held value. radId supplies the number for either the Rad## or the Idx### placeholder,
    ''' and KolId supplies the number for Kol##.
    ''' </summary>
    Private Structure typeIndataVektor
        Dim Pekare As Integer ' Pekare till pInParDef
        Dim Id As enumInPar ' Anges ej idx eller radnummer till frekvens
        Dim radId As Integer
        Dim KolId As Integer ' Anges ej columnnummer
        Dim Data As Object
    End Structure

    Protected IndataFil As clsFileXMLBuffert
    Private IndataVektor() As typeIndataVektor
    Protected pInParDef() As typeInParDef
    ''' <summary>
    ''' Number of valid entries in IndataVektor, counted from index 0. ResetIndataParametrar sets it
    ''' to 0, which empties the set without resizing the array.
    ''' </summary>
    Protected m_Antal As Integer
    Protected m_bLastIndataFil As Boolean
    ''' <summary>
    ''' LasIndataFil searches only the first iAntalInPar definitions in pInParDef, so a definition
    ''' past this count is never matched from a file.
    ''' </summary>
    Private iAntalInPar As Integer ' Det totala antalet parametrar som definerats

    Public Function GetIndataFileName() As String
        GetIndataFileName = IndataFil.FilePath
    End Function
    Public Sub SetIndataFileName(sFileName As String)
        IndataFil.FilePath = sFileName
        ' Clearing the flag makes omLastIndataFil report False for the new path until LasIndataFil
        ' has run on it.
        m_bLastIndataFil = False
    End Sub

    Public Function omIndataFileExists(sFileName As String) As Boolean
        ' Checking whether the file exists also replaces the stored path, so later reads and
        ' writes use sFileName.
        IndataFil.FilePath = sFileName
        omIndataFileExists = IndataFil.FileExists()
    End Function

    ' Om det inte finns någon fillista antas indata.txt
    Public Function omIndataFileOk() As Boolean
        ' For Strings, Nothing and an empty string compare equal, so an empty path also gives
        ' False.
        omIndataFileOk = IndataFil.FilePath <> Nothing
    End Function

    Public Function omLastIndataFil() As Boolean
        omLastIndataFil = m_bLastIndataFil
    End Function

    Public Sub ResetIndataParametrar()
        m_Antal = 0
    End Sub

    Private Sub SkrivIndataBuffert()
        ' Alla DataVärden konverteras till Strängar och
        ' sorteras efter inparameternamn och index.
        ' Därefter skrivs de i indatafilen.
        Dim Indata() As String, IndexOrder() As Integer
        Dim Arg As String, Ix As Integer, gInIndex As Integer
        Dim RadIndex As Integer, idxId As Integer, KolId As Integer
        Dim sIndex As String = Nothing
        ' IndexOrder is a permutation of 0 to m_Antal - 1 that gets sorted instead of the keys, so
        ' Indata(i) and IndataVektor(i) stay paired.
        ReDim Indata(m_Antal)
        ReDim IndexOrder(m_Antal)
        ' Alla DataVärden konverteras till Strängar
        For RadIndex = 0 To m_Antal - 1
            ' hitta parameterindex
            gInIndex = FindRowId(IndataVektor(RadIndex).Id)
            Dim iRadIdxPos As Integer = InStr(pInParDef(gInIndex).text, "Rad##", CompareMethod.Binary)
            idxId = InStr(pInParDef(gInIndex).text, "Idx###", CompareMethod.Binary)
            KolId = InStr(pInParDef(gInIndex).text, "Kol##", CompareMethod.Binary)

            Indata(RadIndex) = pInParDef(gInIndex).text
            If iRadIdxPos <> 0 Then
                ' Worked example: template P_Rad## with radId 5 becomes P_Rad05, and P_Idx### with
                ' 12 becomes P_Idx012. The fixed widths hold for rows 0 to 99 and indexes 0 to
                ' 999, which are the widths LasIndataFil reads back.
                sIndex = "Rad" & IndataVektor(RadIndex).radId.ToString("00") ' mellanslag till nolla
                Indata(RadIndex) = Replace(Indata(RadIndex), "Rad##", sIndex)
            End If
            If idxId <> 0 Then
                sIndex = "Idx" & IndataVektor(RadIndex).radId.ToString("000")
                Indata(RadIndex) = Replace(Indata(RadIndex), "Idx###", sIndex)
            End If
            If KolId <> 0 Then
                sIndex = "Kol" & IndataVektor(RadIndex).KolId.ToString("00")
                Indata(RadIndex) = Replace(Indata(RadIndex), "Kol##", sIndex)
            End If

            IndexOrder(RadIndex) = RadIndex
        Next RadIndex

        ' Sortering (Bubb-sort)  
        Dim Sorted As Boolean
        ' Passes over adjacent pairs repeat until a pass makes no swap. With zero or one value the
        ' first pass ends the loop. Equal keys are never swapped, so they keep their original
        ' order.
        Do
            Sorted = True
            For Ix = 0 To m_Antal - 2
                If Indata(IndexOrder(Ix)) > Indata(IndexOrder(Ix + 1)) Then
                    ' Byt plats
                    gInIndex = IndexOrder(Ix)
                    IndexOrder(Ix) = IndexOrder(Ix + 1)
                    IndexOrder(Ix + 1) = gInIndex
                    Sorted = False
                End If
            Next Ix
        Loop Until Sorted

        ' Skriv de sorterade indatavärdena
        ' Det ligger ingen information i IndexOrder om heltal eller strängar.

        '  indatafile skriv preambel
        IndataFil.SetFirstTag("Indata")
        For Ix = 0 To m_Antal - 1
            ' The file is written in sorted key order, while each value is still fetched from
            ' IndataVektor through its original index.
            RadIndex = IndexOrder(Ix)
            gInIndex = FindRowId(IndataVektor(RadIndex).Id)
            If pInParDef(gInIndex).datatyp = enumDataTyper.eheltal Then
                ' Convert.ToString formats with the thread's current culture, which
                ' clsLanguage.ApplyLocale sets, so number formatting follows the chosen language.
                Arg = Convert.ToString(IndataVektor(RadIndex).Data)
            ElseIf pInParDef(gInIndex).datatyp = enumDataTyper.eflyttal Then
                Arg = Convert.ToString(IndataVektor(RadIndex).Data)
            ElseIf pInParDef(gInIndex).datatyp = enumDataTyper.estrang Then
                Arg = Convert.ToString(IndataVektor(RadIndex).Data)
                ' Line breaks become | so each string stays one value. LasIndataFil turns | back
                ' into line breaks.
                Arg = Replace(Arg, vbCrLf, "|")
            End If

            IndataFil.SetItem(Indata(RadIndex), Arg)

        Next Ix

        IndataFil.SetFinalTag("Indata")

    End Sub

    ' String indata är antingen ett integer, single eller string
    Public Sub SkrivIndataFil()
        SkrivIndataBuffert()
        IndataFil.WriteFile()
    End Sub

    Public Sub LasIndataFil(Optional bInit As Boolean = False)
        ' Funktionen väljer fram och ställer in rätt parametervärde
        ' i pInData. Index, rad och column lagras också per parameter.
        Dim SIndata As String = Nothing, sTemp As String = Nothing, sArg As String = Nothing
        Dim iArg As Integer, gRadIndex As Integer
        Dim iRadIdxPos As Integer, iEndRowCounter As Integer, kolNr As Integer

        Dim iIndexPosition As Integer
        Dim iKolonnPosition As Integer

        ' The file is loaded whole, and Reset is called before GetValue walks its key/value pairs
        ' until eof.
        IndataFil.ReadFile()
        IndataFil.Reset()

        If bInit Then ResetIndataParametrar()

        ' Läs in värden från textuella indatafilen.
        gRadIndex = 0 ' Tolka Hårkorsnotationen (kod="AvsUtk",1,orginal) till indexnotation(kod="AvsUtk01",orginal)
        ' The flag is set before the loop, so an empty file also counts as loaded.
        m_bLastIndataFil = True
        Do While Not IndataFil.eof
            If IndataFil.GetValue(SIndata, sArg) Then
                ' Only placeholders preceded by an underscore are recognised. A written key
                ' therefore maps back to its definition only when its template contains _Rad##,
                ' _Idx### or _Kol##. When both _Rad and _Idx appear, _Rad wins.
                iRadIdxPos = InStr(SIndata, "_Rad", CompareMethod.Binary)
                iIndexPosition = InStr(SIndata, "_Idx", CompareMethod.Binary)

                If iRadIdxPos <> 0 Then
                    ' Worked example: for P_Rad05, InStr gives 2 and +4 points at position 6. Mid
                    ' reads 05, so the row is 5, and the key is rebuilt as P_Rad##. A literal ##
                    ' gives row 0.
                    iRadIdxPos = iRadIdxPos + 4
                    If Mid(SIndata, iRadIdxPos, 2) = "##" Then
                        gRadIndex = 0
                    Else
                        gRadIndex = CInt(Mid(SIndata, iRadIdxPos, 2))
                    End If
                    SIndata = Left(SIndata, iRadIdxPos - 1) & "##" & Right(SIndata, Len(SIndata) - (iRadIdxPos + 1))
                ElseIf iIndexPosition <> 0 Then
                    iIndexPosition = iIndexPosition + 4
                    ' For P_Idx012 the characters 012 give index 12 and the key becomes P_Idx###.
                    ' Non-numeric digits make CInt throw, and nothing here catches it.
                    gRadIndex = CInt(Mid(SIndata, iIndexPosition, 3))
                    SIndata = Left(SIndata, iIndexPosition - 1) & "###" & Right(SIndata, Len(SIndata) - (iIndexPosition + 2))
                ElseIf SIndata = sTemp Then
                    gRadIndex = gRadIndex + 1
                Else
                    gRadIndex = 0
                End If


                iKolonnPosition = InStr(SIndata, "_Kol", CompareMethod.Binary)
                If iKolonnPosition <> 0 Then
                    iKolonnPosition = iKolonnPosition + 4
                    ' The column works like the row: P_Kol03 gives column 3 and key P_Kol##.
                    ' Without _Kol the column is 0.
                    kolNr = CInt(Mid(SIndata, iKolonnPosition, 2))

                    SIndata = Left(SIndata, iKolonnPosition - 1) & "##" & Right(SIndata, Len(SIndata) - (iKolonnPosition + 1))
                Else
                    kolNr = 0
                End If


                sTemp = SIndata

                ' This is a linear search for an exact template match. The first matching
                ' definition wins, and a key matching none is skipped.
                For iEndRowCounter = 0 To iAntalInPar - 1
                    If pInParDef(iEndRowCounter).text = SIndata Then
                        If pInParDef(iEndRowCounter).datatyp = enumDataTyper.eheltal Then
                            iArg = CInt(sArg)
                            SetIndataParamInteger(pInParDef(iEndRowCounter).Id, iArg, gRadIndex, kolNr)
                        ElseIf pInParDef(iEndRowCounter).datatyp = enumDataTyper.eflyttal Then
                            Dim fArg As Single = Text2Tal(sArg)
                            SetIndataParamSingle(pInParDef(iEndRowCounter).Id, fArg, gRadIndex, kolNr)
                        ElseIf pInParDef(iEndRowCounter).datatyp = enumDataTyper.estrang Then
                            ' This reverses the | encoding applied by SkrivIndataBuffert.
                            sArg = Replace(sArg, "|", vbCrLf)
                            SetIndataParamText(pInParDef(iEndRowCounter).Id, sArg, gRadIndex, kolNr)
                        End If
                        Exit For
                    End If
                Next iEndRowCounter
            End If
        Loop

    End Sub


End Class
