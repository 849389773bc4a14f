''' <summary>
''' Caches calculated reinforcement per key: the top area and depth (Asok, Dok) and the bottom area
''' and depth (Asuk, Duk), plus one ULS and one SLS status code per key, each in its own dictionary.
''' DataAccessbas is the single entry for area data: LOAD reads, SAVE overwrites, SMAX keeps the
''' larger area of each side with its depth, and INIT empties the area dictionary only. Amount and
''' MaxAmountmm2 read areas back, and BarPerLayerbas loads an entry into AsTop and AsBottom and
''' turns it into layer texts. AsTop and AsBottom are not created here, so a derived class must
''' assign them before BarPerLayerbas runs.
''' </summary>
Public Class clsAsCalcBuffer_bas
    Protected AsTop As clsRebar
    Protected AsBottom As clsRebar

    ''' <summary>
    ''' The three dictionaries are independent, so a key can hold a status code without an area
    ''' entry and the reverse.
    ''' </summary>
    Private buffer As New Dictionary(Of clsAsCalcBuffer.AsCalcBufferKey, AsCalcBufferValue)
    Private errbuffer_ULS As New Dictionary(Of clsAsCalcBuffer.AsCalcBufferKey, errBufferValue_ULS)
    Private errbuffer_SLS As New Dictionary(Of clsAsCalcBuffer.AsCalcBufferKey, errBufferValue_SLS)

    ''' <summary>
    ''' Empties all three dictionaries, whereas the INIT command empties the area dictionary only.
    ''' </summary>
    Public Overridable Sub Clear()
        buffer.Clear()
        errbuffer_ULS.Clear()
        errbuffer_SLS.Clear()
    End Sub
    ''' <summary>
    ''' Counts area entries only; status codes are not counted.
    ''' </summary>
    Public Function Count() As Integer
        Return buffer.Count
    End Function
    ''' <summary>
    ''' True as soon as one area entry exists, whatever its values.
    ''' </summary>
    Public Function Valid() As Boolean
        Valid = buffer.Count > 0
    End Function
    ''' <summary>
    ''' Only the area is returned; the loaded depths are discarded.
    ''' </summary>
    Friend Function Amount(ByVal Envelope As enumEnvelope, ByVal key As clsAsCalcBuffer.AsCalcBufferKey) As Single
        Dim Dok, Asok, Duk, Asuk As Single
        DataAccessbas(key, Dok, Asok, Duk, Asuk, "LOAD")
        ' Without the key, Load leaves the locals at 0, so a missing entry reads as zero area. min
        ' selects the top area, any other envelope the bottom.
        If Envelope = enumEnvelope.min Then
            Return Asok
        Else
            Return Asuk
        End If
    End Function
    Public Function MaxAmountmm2() As Single
        Dim maxAmount As Single
        For Each kvp As KeyValuePair(Of clsAsCalcBuffer.AsCalcBufferKey, AsCalcBufferValue) In buffer
            maxAmount = System.Math.Max(maxAmount, kvp.Value.Asok)
            maxAmount = System.Math.Max(maxAmount, kvp.Value.Asuk)
        Next
        ' The buffer holds areas in m²; e.g. 0.0015 becomes 1500 mm². The result starts at 0, so
        ' an empty buffer gives 0.
        maxAmount *= 1000000
        Return maxAmount
    End Function
    ''' <summary>
    ''' Callers pass depth before area (Dok, Asok, Duk, Asuk), while Load and Save take area before
    ''' depth; the names keep the mapping right. An unknown command returns False and changes
    ''' nothing.
    ''' </summary>
    Friend Function DataAccessbas(ByVal key As clsAsCalcBuffer.AsCalcBufferKey, ByRef Dok As Single, ByRef Asok As Single, ByRef Duk As Single, ByRef Asuk As Single, ByRef szComnd As String)
        If szComnd = "LOAD" Then
            Return Load(key, Asok, Dok, Asuk, Duk)
        ElseIf szComnd = "SAVE" Then
            Return Save(key, Asok, Dok, Asuk, Duk)
        ElseIf szComnd = "SMAX" Then
            ' Each side is compared on its own and its depth follows its area. E.g. stored Asok
            ' 0.0010 and Asuk 0.0020, call with 0.0012 and 0.0015: the top takes the new area and
            ' depth, the bottom keeps its values, and the result is True. An equal area does not
            ' replace.
            Dim bSaved As Boolean
            bSaved = False
            If buffer.ContainsKey(key) Then
                Dim elem As AsCalcBufferValue
                elem = buffer(key)
                If Asok > elem.Asok Then
                    elem.Asok = Asok
                    elem.Dok = Dok
                    bSaved = True
                End If
                If Asuk > elem.Asuk Then
                    elem.Asuk = Asuk
                    elem.Duk = Duk
                    bSaved = True
                End If
                ' AsCalcBufferValue is a structure, so elem is a copy; without this write-back the
                ' raised maxima would be lost.
                buffer(key) = elem
                Return bSaved
            Else
                ' A key not yet in the buffer is stored as given and returns True.
                Return Save(key, Asok, Dok, Asuk, Duk)
            End If
        ElseIf szComnd = "INIT" Then
            ' Status codes in the ULS and SLS buffers are kept.
            buffer.Clear()
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' When the key is missing, the ByRef arguments are left as they were and the result is False.
    ''' </summary>
    Private Function Load(ByRef key As clsAsCalcBuffer.AsCalcBufferKey, ByRef Asok As Single, ByRef Dok As Single, ByRef Asuk As Single, ByRef Duk As Single)
        If buffer.ContainsKey(key) Then
            Dim value As AsCalcBufferValue = buffer(key)
            PopulateOutValues(Asok, Dok, Asuk, Duk, value)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Overwrites both sides of an existing entry, so a SAVE with zeros on one side erases that
    ''' side.
    ''' </summary>
    Private Function Save(ByRef key As clsAsCalcBuffer.AsCalcBufferKey, ByRef Asok As Single, ByRef Dok As Single, ByRef Asuk As Single, ByRef Duk As Single)
        Dim elem As AsCalcBufferValue = CreateValueElement(Asok, Dok, Asuk, Duk)
        If buffer.ContainsKey(key) Then
            buffer(key) = elem
        Else
            buffer.Add(key, elem)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Takes area before depth for each side, the order that Load and Save use.
    ''' </summary>
    Private Sub PopulateOutValues(ByRef Asok As Single, ByRef Dok As Single, ByRef Asuk As Single, ByRef Duk As Single, ByRef values As AsCalcBufferValue)
        Asok = (values.Asok)
        Dok = (values.Dok)
        Asuk = (values.Asuk)
        Duk = (values.Duk)
    End Sub
    Private Function CreateValueElement(ByRef Asok As Single, ByRef Dok As Single, ByRef Asuk As Single, ByRef Duk As Single) As AsCalcBufferValue
        Dim ret As New AsCalcBufferValue
        ret.Asok = Asok
        ret.Dok = Dok
        ret.Asuk = Asuk
        ret.Duk = Duk
        Return ret
    End Function

    Friend Sub BarPerLayerbas(ByRef key As clsAsCalcBuffer.AsCalcBufferKey, ByVal section As clsSection, ByRef szBarPerLayerTop() As String, ByRef szBarPerLayerBottom() As String)
        ' If the key is missing, Load leaves AsTop and AsBottom with their previous depth and
        ' area.
        DataAccessbas(key, AsTop.d, AsTop.Area, AsBottom.d, AsBottom.Area, "LOAD")
        ' The area and depth loaded above stay in AsTop and AsBottom while Init takes the section
        ' height and GenerateBars builds the bars from the section.
        AsTop.Init(section.h.num)
        AsTop.GenerateBars(section)
        AsBottom.Init(section.h.num)
        AsBottom.GenerateBars(section)
        AsTop.LayerText()
        Dim i As Integer
        ' Entries are reset so slots beyond the generated layers stay Nothing. Layers beyond the
        ' array length are dropped.
        For i = 0 To szBarPerLayerTop.Count - 1
            szBarPerLayerTop(i) = Nothing
        Next
        For i = 0 To szBarPerLayerBottom.Count - 1
            szBarPerLayerBottom(i) = Nothing
        Next
        i = 0
        ' Filling stops once the array is full, so extra layers are dropped.
        For Each s As String In AsTop.LayerText()
            szBarPerLayerTop(i) = s
            i += 1
            If i > (szBarPerLayerTop.Length - 1) Then Exit For
        Next
        i = 0
        For Each s As String In AsBottom.LayerText()
            szBarPerLayerBottom(i) = s
            i += 1
            If i > (szBarPerLayerBottom.Length - 1) Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' Areas are in m², as the scaling in MaxAmountmm2 assumes.
    ''' </summary>
    Private Structure AsCalcBufferValue
        Public Asok, Dok, Asuk, Duk As Single
    End Structure
    ''' <summary>
    ''' szStatusCode is set to Nothing first, so on False the caller always gets Nothing. False
    ''' means no entry or a stored Ok.
    ''' </summary>
    Friend Function LoadErrorMessage_ULS(ByRef key As clsAsCalcBuffer.AsCalcBufferKey, ByRef szStatusCode As String) As Boolean
        szStatusCode = Nothing
        Dim errvalue As errBufferValue_ULS
        If errbuffer_ULS.ContainsKey(key) Then
            errvalue = errbuffer_ULS(key)
            ' A stored Ok counts as no error; only another status returns True, with the enum name
            ' as text.
            If errvalue.e = enumRebarStatusCode.Ok Then
                Return False
            Else
                szStatusCode = errvalue.e.ToString
                Return True
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Same rules as the ULS reader, with the SLS status codes.
    ''' </summary>
    Friend Function LoadErrorMessage_SLS(ByRef key As clsAsCalcBuffer.AsCalcBufferKey, ByRef szStatusCode As String) As Boolean
        szStatusCode = Nothing
        Dim errvalue As errBufferValue_SLS
        If errbuffer_SLS.ContainsKey(key) Then
            errvalue = errbuffer_SLS(key)
            If errvalue.e = enumSLSStatusCode.Ok Then
                Return False
            Else
                szStatusCode = errvalue.e.ToString
                Return True
            End If
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Replaces any earlier code for the key and always returns True. Saving Ok makes the loader
    ''' report no error for that key afterwards.
    ''' </summary>
    Friend Function SaveErrorMessage_ULS(ByRef key As clsAsCalcBuffer.AsCalcBufferKey, ByRef eStatusCode As enumRebarStatusCode) As Boolean
        Dim errvalue As errBufferValue_ULS
        errvalue.e = eStatusCode
        If errbuffer_ULS.ContainsKey(key) Then
            errbuffer_ULS(key) = errvalue
        Else
            errbuffer_ULS.Add(key, errvalue)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Same as the ULS writer, for the SLS dictionary.
    ''' </summary>
    Friend Function SaveErrorMessage_SLS(ByRef key As clsAsCalcBuffer.AsCalcBufferKey, ByRef eStatusCode As enumSLSStatusCode) As Boolean
        Dim errvalue As errBufferValue_SLS
        errvalue.e = eStatusCode
        If errbuffer_SLS.ContainsKey(key) Then
            errbuffer_SLS(key) = errvalue
        Else
            errbuffer_SLS.Add(key, errvalue)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Wraps the status in a structure, so a read from the dictionary yields a copy.
    ''' </summary>
    Private Structure errBufferValue_ULS
        Public e As enumRebarStatusCode
    End Structure

    Private Structure errBufferValue_SLS
        Public e As enumSLSStatusCode
    End Structure
End Class
