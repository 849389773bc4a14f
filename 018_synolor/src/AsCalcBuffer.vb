Imports System.Collections.Generic
''' <summary>
''' Buffer per load combination and section that also tracks, for top and bottom separately, the
''' largest area saved and where it occurred.
''' </summary>
Public Class clsAsCalcBuffer
    Inherits clsAsCalcBuffer_bas

    ''' <summary>Stores the biggest Reinforcement Per Section</summary>
    Public AsTopmax As StructAreaMax = New StructAreaMax
    Public AsBottomMax As StructAreaMax

    ''' <summary>
    ''' </summary>
    ''' <param name="AsTop">Reinforcement Per Section TOP</param>
    ''' <param name="AsBottom">Reinforcement Per Section Bottom</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal AsTop As clsRebar, ByVal AsBottom As clsRebar)

        Me.AsTop = AsTop
        Me.AsBottom = AsBottom
    End Sub

    Public Overrides Sub Clear()
        MyBase.Clear()
        ' -1 marks no section until CalcAsmax records one.
        AsTopmax.iSection = -1
        AsTopmax.bDefinierad = False
        AsTopmax.Area = 0.0F

        AsBottomMax.iSection = -1
        AsBottomMax.bDefinierad = False
        AsBottomMax.Area = 0.0F

    End Sub

    ''' <summary>
    ''' The momemont capacity can be Stored for maximum 4 different setting
    ''' For each monent capability the Reinforcement Dia an Position can be  Stored
    ''' The maximum reinforcement Area can be Stored for maximum 2 different setting
    ''' </summary>
    ''' <param name="eLoadComb"></param>
    ''' <param name="section"></param>
    ''' <param name="Dtop"> Reinforcement diameter in the top</param>
    ''' <param name="AreaTop">Reinforcement Area in the top</param>
    ''' <param name="Dbottom">Reinforcement diameter in the bottom</param>
    ''' <param name="AreaBottom">Reinforcement Area in the bottom</param>
    ''' <param name="szComnd">if szComnd = ""LOAD" then all parameters are updated,
    '''                        if szComnd = ""SAVE" the parameters with higher values are stored </param>
    ''' <remarks></remarks>
    Public Sub DataAccess(ByVal eLoadComb As enumLoadComb, ByVal section As Integer, ByRef Dtop As Single, ByRef AreaTop As Single,
                          ByRef Dbottom As Single, ByRef AreaBottom As Single, ByRef szComnd As String)
        Dim Key As AsCalcBufferKey
        ' Key.e holds the load combination and Key.Section the section index.
        Key.e = eLoadComb
        Key.Section = section
        DataAccessbas(Key, Dtop, AreaTop, Dbottom, AreaBottom, szComnd)
        ' Only "SAVE" updates the running maxima; "SMAX" and "LOAD" leave them unchanged.
        If (szComnd = "SAVE") Then
            CalcAsmax(eLoadComb, section, AreaTop, AsTopmax)
            CalcAsmax(eLoadComb, section, AreaBottom, AsBottomMax)
        End If

    End Sub

    Public Function SetErrmsg_ULS(ByVal eLoadComb As enumLoadComb, ByRef section As Integer, ByRef eRebarStatusCode As enumRebarStatusCode)
        Dim Key As AsCalcBufferKey
        Key.e = eLoadComb
        Key.Section = section
        Return SaveErrorMessage_ULS(Key, eRebarStatusCode)

    End Function

    Public Function SetErrmsg_SLS(ByVal eLoadComb As enumLoadComb, ByRef section As Integer, ByRef eSLSStatusCode As enumSLSStatusCode)
        Dim Key As AsCalcBufferKey
        Key.e = eLoadComb
        Key.Section = section
        Return SaveErrorMessage_SLS(Key, eSLSStatusCode)

    End Function

    Public Function GetErrmsg_ULS(ByVal eLoadComb As enumLoadComb, ByRef section As Integer, ByRef szStatusCode As String)
        Dim Key As AsCalcBufferKey
        Key.e = eLoadComb
        Key.Section = section
        Return LoadErrorMessage_ULS(Key, szStatusCode)

    End Function
    Public Function GetErrmsg_SLS(ByVal eLoadComb As enumLoadComb, ByRef section As Integer, ByRef szStatusCode As String)
        Dim Key As AsCalcBufferKey
        Key.e = eLoadComb
        Key.Section = section
        Return LoadErrorMessage_SLS(Key, szStatusCode)

    End Function

    Public Sub BarPerLayer(ByVal eLoadComb As enumLoadComb, ByVal isection As Integer, ByVal section As clsSection,
                           ByRef szBarPerLayerTop() As String, ByRef szBarPerLayerBottom() As String)
        Dim Key As AsCalcBufferKey
        Key.e = eLoadComb
        Key.Section = isection
        BarPerLayerbas(Key, section, szBarPerLayerTop, szBarPerLayerBottom)
    End Sub

    ''' <summary>
    ''' Maximum reinforcement in top and in bottom is  Stored
    ''' </summary>
    ''' <param name="eLoadComb">LoadCombination</param>
    ''' <param name="iSection">Section number</param>
    ''' <param name="Area">area [m2]</param>
    ''' <remarks></remarks>
    Public Sub CalcAsmax(ByVal eLoadComb As enumLoadComb, ByVal iSection As Integer, ByVal Area As Single, ByRef Asmax As StructAreaMax)

        ' The test is strictly greater, so a tie keeps the first section found. Because Clear
        ' resets Area to 0, a zero or negative area never marks the maximum as defined. Example:
        ' 0.0004 after 0.0003 replaces it; a second 0.0004 does not.
        If (Area > Asmax.Area) Then
            Asmax.Area = Area
            Asmax.iSection = iSection
            Asmax.eLoadComb = eLoadComb
            Asmax.bDefinierad = True
        End If
    End Sub


End Class

Public Class clsAsCalcBuffer_bas
    ''' <summary>Stores the Reinforcement Per Section</summary>
    Protected AsTop As clsRebar
    Protected AsBottom As clsRebar

    Private Structure AsCalcBufferValue
        Public Asok As Single
        Public Dok As Single
        Public Asuk As Single
        Public Duk As Single
    End Structure

    Private Structure errBufferValue_ULS
        Public e As enumRebarStatusCode
    End Structure

    Private Structure errBufferValue_SLS
        Public e As enumSLSStatusCode
    End Structure

    ''' <summary>
    ''' All three dictionaries share the key of load combination and section. A save replaces any
    ''' previous entry for the same key.
    ''' </summary>
    Private buffer As New Dictionary(Of AsCalcBufferKey, AsCalcBufferValue)
    Private errbuffer_ULS As New Dictionary(Of AsCalcBufferKey, errBufferValue_ULS)
    Private errbuffer_SLS As New Dictionary(Of AsCalcBufferKey, errBufferValue_SLS)

    Public Overridable Sub Clear()
        buffer.Clear()
        errbuffer_ULS.Clear()
        errbuffer_SLS.Clear()
    End Sub

    Public Function Count() As Integer
        Return buffer.Count
    End Function

    ''' <summary>
    ''' Check if there are Data in the buffer
    ''' </summary>
    ''' <returns>True if Data exist </returns>
    ''' <remarks></remarks>
    Public Function Valid() As Boolean
        Return buffer.Count > 0

    End Function


    ''' <summary>
    ''' Returns the Reinforcement area in the Section under consideration 
    ''' </summary>
    ''' <param name="Envelope">Envelope for the Load</param>
    ''' <returns></returns>
    ''' <remarks>The returnd value is set by the Load Component</remarks>
    Friend Function Amount(ByVal Envelope As enumEnvelope, ByVal key As AsCalcBufferKey) As Single
        Dim Dok As Single, Asok As Single, Duk As Single, Asuk As Single
        DataAccessbas(key, Dok, Asok, Duk, Asuk, "LOAD")
        ' A missing key leaves all values at 0, so the result is 0. enumEnvelope.min selects the
        ' top area and any other value the bottom area.
        If Envelope = enumEnvelope.min Then Return Asok Else Return Asuk

    End Function

    ''' <summary>
    ''' Returns the maximum Reinforcement Area for all Section 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>The returnd value is set by the Load Component</remarks>
    Public Function MaxAmountmm2() As Single
        ' Top and bottom share one maximum. An empty buffer gives 0, and negative areas never beat
        ' the starting value of 0.
        For Each pair In buffer
            MaxAmountmm2 = Math.Max(MaxAmountmm2, pair.Value.Asok)

            MaxAmountmm2 = Math.Max(MaxAmountmm2, pair.Value.Asuk)

        Next

        ' Areas are stored in m2; 1e6 converts to mm2, so 0.000314 m2 becomes 314.
        MaxAmountmm2 = MaxAmountmm2 * 1000000.0

    End Function

    ''' <summary>
    ''' If _szComnd = "LOAD" then all parameters are updated,
    ''' if szComnd = ""SAVE" the parameters with higher values are stored
    ''' </summary>
    ''' <param name="key">KeyType</param>
    ''' <param name="Dok">Bar Dia top</param>
    ''' <param name="Asok"> Bar Area top</param>
    ''' <param name="Duk">Bar Dia bottom</param>
    ''' <param name="Asuk">Bar Area bottom</param>
    ''' <param name="szComnd">_szComnd = "LOAD" then all parameters are updated,
    '''                        if szComnd = "SAVE" the parameters with higher values are stored </param>
    ''' <remarks></remarks>
    Friend Function DataAccessbas(ByVal key As AsCalcBufferKey, ByRef Dok As Single, ByRef Asok As Single, ByRef Duk As Single, ByRef Asuk As Single, ByRef szComnd As String)
        ' "LOAD" returns True only when the key exists. "SAVE" overwrites whatever is stored,
        ' unlike "SMAX".
        If szComnd = "LOAD" Then
            Return Load(key, Asok, Dok, Asuk, Duk)
        ElseIf szComnd = "SAVE" Then
            Return Save(key, Asok, Dok, Asuk, Duk)
        ElseIf szComnd = "SMAX" Then
            ' Top and bottom are kept independently; each diameter is replaced only together with
            ' a larger area on its own side. Returns True only if something grew.
            Dim bChanged As Boolean = False
            If buffer.ContainsKey(key) Then
                Dim values As AsCalcBufferValue = buffer(key)


                If Asok > values.Asok Then
                    values.Asok = Asok
                    values.Dok = Dok
                    bChanged = True
                End If
                If Asuk > values.Asuk Then
                    values.Asuk = Asuk
                    values.Duk = Duk
                    bChanged = True
                End If

                buffer(key) = values
                Return bChanged

            Else
                Return Save(key, Asok, Dok, Asuk, Duk)
            End If
        ElseIf szComnd = "INIT" Then
            ' Clears only the area buffer; the ULS and SLS status buffers are kept.
            buffer.Clear()
            Return True
        Else
            ' Any other command changes nothing and returns False.
            Return False
        End If
    End Function


    ''' <summary>
    ''' Loads a Ast and associated rebar diameter to/from the buffer applicable for the the point where use wishes to use results
    ''' </summary>
    ''' <param name="key"></param>
    ''' <param name="Asok"></param>
    ''' <param name="Dok"></param>
    ''' <param name="Asuk"></param>
    ''' <param name="Duk"></param>
    ''' <returns>Boolean indicating whether point was hit in buffer or not</returns>
    ''' <remarks></remarks>
    Private Function Load(ByRef key As AsCalcBufferKey, ByRef Asok As Single, ByRef Dok As Single, ByRef Asuk As Single, ByRef Duk As Single)
        ' On a miss the ByRef outputs are left untouched, so callers see their own starting
        ' values.
        If buffer.ContainsKey(key) Then
            Dim values As AsCalcBufferValue = buffer(key)

            PopulateOutValues(Asok, Dok, Asuk, Duk, values)
            Return True
        Else
            Return False
        End If
    End Function

    Private Function Save(ByRef key As AsCalcBufferKey, ByRef Asok As Single, ByRef Dok As Single, ByRef Asuk As Single, ByRef Duk As Single)

        Dim NewValue As AsCalcBufferValue = CreateValueElement(Asok, Dok, Asuk, Duk)

        If buffer.ContainsKey(key) Then
            buffer(key) = NewValue
        Else
            buffer.Add(key, NewValue)
        End If


        Return True
    End Function


    Private Sub PopulateOutValues(ByRef Asok As Single, ByRef Dok As Single, ByRef Asuk As Single, ByRef Duk As Single, ByRef values As AsCalcBufferValue)

        Asok = values.Asok
        Dok = values.Dok
        Asuk = values.Asuk
        Duk = values.Duk
    End Sub

    Private Function CreateValueElement(ByRef Asok As Single, ByRef Dok As Single, ByRef Asuk As Single, ByRef Duk As Single) As AsCalcBufferValue


        Dim newbufferValue As New AsCalcBufferValue
        newbufferValue.Asok = Asok
        newbufferValue.Dok = Dok
        newbufferValue.Asuk = Asuk
        newbufferValue.Duk = Duk
        Return newbufferValue
    End Function

    Friend Sub BarPerLayerbas(ByRef key As AsCalcBufferKey, ByVal section As clsSection,
                              ByRef szBarPerLayerTop() As String, ByRef szBarPerLayerBottom() As String)
        Dim i As Integer
        ' Loads the stored diameters and areas straight into the rebar objects before their bars
        ' are generated from them.
        DataAccessbas(key, AsTop.d, AsTop.Area, AsBottom.d, AsBottom.Area, "LOAD")

        AsTop.Init(section.h.num)
        AsTop.GenerateBars(section)

        AsBottom.Init(section.h.num)
        AsBottom.GenerateBars(section)

        AsTop.LayerText()

        ' Slots beyond the number of layers are left as Nothing.
        For i = 0 To szBarPerLayerTop.Count - 1
            szBarPerLayerTop(i) = vbNullString
        Next i

        For i = 0 To szBarPerLayerBottom.Count - 1
            szBarPerLayerBottom(i) = vbNullString
        Next i
        i = 0
        ' The first layer is written before the bound check, so each array needs at least one slot
        ' whenever there is a layer. Layers beyond the array length are dropped.
        For Each layerTxtTop As String In AsTop.LayerText()
            szBarPerLayerTop(i) = layerTxtTop
            i += 1
            If (i > szBarPerLayerTop.Length - 1) Then
                Exit For
            End If
        Next

        i = 0
        For Each layerTxtBottom As String In AsBottom.LayerText()
            szBarPerLayerBottom(i) = layerTxtBottom
            i += 1
            If (i > szBarPerLayerBottom.Length - 1) Then
                Exit For
            End If
        Next
    End Sub
    Friend Function LoadErrorMessage_ULS(ByRef key As AsCalcBufferKey, ByRef szStatusCode As String) As Boolean
        szStatusCode = Nothing
        If errbuffer_ULS.ContainsKey(key) Then
            Dim values As errBufferValue_ULS = errbuffer_ULS(key)
            ' An Ok status is treated like a missing key: the result is False and the status text
            ' is Nothing.
            If values.e = enumRebarStatusCode.Ok Then
                Return False
            Else
                ' The status text is the enum member name.
                szStatusCode = values.e.ToString
                Return True
            End If
        Else
            Return False
        End If
    End Function
    Friend Function LoadErrorMessage_SLS(ByRef key As AsCalcBufferKey, ByRef szStatusCode As String) As Boolean
        szStatusCode = Nothing
        If errbuffer_SLS.ContainsKey(key) Then
            Dim values As errBufferValue_SLS = errbuffer_SLS(key)
            If values.e = enumSLSStatusCode.Ok Then
                Return False
            Else
                szStatusCode = values.e.ToString()
                Return True
            End If
        Else
            Return False
        End If
    End Function

    Friend Function SaveErrorMessage_ULS(ByRef key As AsCalcBufferKey, ByRef eStatusCode As enumRebarStatusCode) As Boolean
        Dim NewValue As errBufferValue_ULS
        NewValue.e = eStatusCode

        If errbuffer_ULS.ContainsKey(key) Then
            errbuffer_ULS(key) = NewValue
        Else
            errbuffer_ULS.Add(key, NewValue)
        End If


        Return True
    End Function
    Friend Function SaveErrorMessage_SLS(ByRef key As AsCalcBufferKey, ByRef eStatusCode As enumSLSStatusCode) As Boolean
        Dim NewValue As errBufferValue_SLS
        NewValue.e = eStatusCode

        If errbuffer_SLS.ContainsKey(key) Then
            errbuffer_SLS(key) = NewValue
        Else
            errbuffer_SLS.Add(key, NewValue)
        End If


        Return True
    End Function
End Class
