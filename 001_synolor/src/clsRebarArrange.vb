''' <summary>
''' Holds user-fixed bar layouts for up to ten layers on each side of a section. The twenty input
''' fields are read from and written to the input store, and Define copies every nonzero field into
''' the shared Top and Bot dictionaries keyed by layer index. clsRebar.BarsLayer asks Defined about
''' a layer on this instance's side, which loads the stored value into mValue, then reads it through
''' NoOfBars as a bar count or as a spacing in mm. Because the dictionaries are Shared, every
''' instance sees the same layouts and only meSectionSide differs.
''' </summary>
Public Class clsRebarArrange

    ''' <summary>
    ''' Chooses which shared dictionary Defined reads; the top one unless set otherwise.
    ''' </summary>
    Private meSectionSide As enumSectionSide = enumSectionSide.eTop 'Section side for group of bars
    ''' <summary>
    ''' Holds the last value found by Defined; NoOfBars returns it as it stands, so it belongs to
    ''' the most recent successful Defined call.
    ''' </summary>
    Private mValue As Integer 'No of bars/m or distance between bars in mm

    'Top layer distance
    Public OkLager1 As New clsHelTal(0, 999, 0)
    Public OkLager2 As New clsHelTal(0, 999, 0)
    Public OkLager3 As New clsHelTal(0, 999, 0)
    Public OkLager4 As New clsHelTal(0, 999, 0)
    Public OkLager5 As New clsHelTal(0, 999, 0)
    Public OkLager6 As New clsHelTal(0, 999, 0)
    Public OkLager7 As New clsHelTal(0, 999, 0)
    Public OkLager8 As New clsHelTal(0, 999, 0)
    Public OkLager9 As New clsHelTal(0, 999, 0)
    Public OkLager10 As New clsHelTal(0, 999, 0)

    'Bottom layer distance
    Public UkLager1 As New clsHelTal(0, 999, 0)
    Public UkLager2 As New clsHelTal(0, 999, 0)
    Public UkLager3 As New clsHelTal(0, 999, 0)
    Public UkLager4 As New clsHelTal(0, 999, 0)
    Public UkLager5 As New clsHelTal(0, 999, 0)
    Public UkLager6 As New clsHelTal(0, 999, 0)
    Public UkLager7 As New clsHelTal(0, 999, 0)
    Public UkLager8 As New clsHelTal(0, 999, 0)
    Public UkLager9 As New clsHelTal(0, 999, 0)
    Public UkLager10 As New clsHelTal(0, 999, 0)

    'Top layer dictionary
    Public Shared Top As New Dictionary(Of Integer, Integer)

    'Bottom layer dictionary
    Public Shared Bot As New Dictionary(Of Integer, Integer)

    Public Sub New()

    End Sub
    Public Sub New(eSectionSide As enumSectionSide)
        meSectionSide = eSectionSide
    End Sub

    ''' <summary>
    ''' Empties both shared dictionaries, which affects every instance, not only this one.
    ''' </summary>
    Public Sub clear()
        Top.Clear()
        Bot.Clear()
    End Sub

    Public Property eSectionSide As enumSectionSide
        Get
            Return meSectionSide
        End Get
        Set(value As enumSectionSide)
            meSectionSide = value
        End Set
    End Property

    ''' <summary>
    ''' Looks the layer up in the dictionary for this side and keeps its value in mValue for the
    ''' NoOfBars call that follows. A missing layer returns False and leaves mValue unchanged.
    ''' </summary>
    Public Function Defined(ByVal Layer As Integer) As Boolean
        Select Case meSectionSide
            Case enumSectionSide.eTop
                If Top.TryGetValue(Layer, mValue) Then
                    Return True
                End If
            Case Else
                If Bot.TryGetValue(Layer, mValue) Then
                    Return True
                End If
        End Select
        Return False
    End Function

    ''' <summary>
    ''' Writes into the dictionary of the side passed in, not this instance's side; a repeated layer
    ''' replaces its earlier value.
    ''' </summary>
    Public Sub Define(ByVal eSectionSide As enumSectionSide, ByVal Layer As Integer, ByVal Value As Integer)

        Select Case eSectionSide
            Case enumSectionSide.eTop
                Top(Layer) = Value
            Case Else
                Bot(Layer) = Value
        End Select

    End Sub

    ''' <summary>
    ''' Reads the stored value as a spacing in mm: bw 1.2 m with 200 mm gives 6 bars; Define never
    ''' stores 0.
    ''' </summary>
    Public Function NoOfBars(ByVal bw As Single) As Single
        Return bw / (mValue / 1000)
    End Function
    ''' <summary>
    ''' Reads the stored value as a plain bar count.
    ''' </summary>
    Public Function NoOfBars() As Integer
        Return mValue
    End Function

    ''' <summary>
    ''' Rows 0 to 9 of each key fill layers 1 to 10, then Define rebuilds the dictionaries so the
    ''' new input takes effect at once.
    ''' </summary>
    Public Sub GetIndataParam()
        OkLager1.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 0, 0)
        OkLager2.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 1, 0)
        OkLager3.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 2, 0)
        OkLager4.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 3, 0)
        OkLager5.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 4, 0)
        OkLager6.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 5, 0)
        OkLager7.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 6, 0)
        OkLager8.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 7, 0)
        OkLager9.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 8, 0)
        OkLager10.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 9, 0)

        UkLager1.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 0, 0)
        UkLager2.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 1, 0)
        UkLager3.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 2, 0)
        UkLager4.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 3, 0)
        UkLager5.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 4, 0)
        UkLager6.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 5, 0)
        UkLager7.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 6, 0)
        UkLager8.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 7, 0)
        UkLager9.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 8, 0)
        UkLager10.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 9, 0)
        Define()
    End Sub

    ''' <summary>
    ''' Mirror of GetIndataParam, using the same keys and rows.
    ''' </summary>
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager1.num, 0, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager2.num, 1, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager3.num, 2, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager4.num, 3, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager5.num, 4, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager6.num, 5, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager7.num, 6, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager8.num, 7, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager9.num, 8, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager10.num, 9, 0)

        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager1.num, 0, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager2.num, 1, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager3.num, 2, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager4.num, 3, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager5.num, 4, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager6.num, 5, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager7.num, 6, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager8.num, 7, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager9.num, 8, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager10.num, 9, 0)
    End Sub

    ''' <summary>
    ''' Rebuilds the dictionaries before checking, so every call also brings Top and Bot in line
    ''' with the fields; Or evaluates all twenty fields.
    ''' </summary>
    Public Function Modifierad() As Boolean

        Define()

        Modifierad = OkLager1.Modifierad() _
                  Or OkLager2.Modifierad() _
                  Or OkLager3.Modifierad() _
                  Or OkLager4.Modifierad() _
                  Or OkLager5.Modifierad() _
                  Or OkLager6.Modifierad() _
                  Or OkLager7.Modifierad() _
                  Or OkLager8.Modifierad() _
                  Or OkLager9.Modifierad() _
                  Or OkLager10.Modifierad() _
                  Or UkLager1.Modifierad() _
                  Or UkLager2.Modifierad() _
                  Or UkLager3.Modifierad() _
                  Or UkLager4.Modifierad() _
                  Or UkLager5.Modifierad() _
                  Or UkLager6.Modifierad() _
                  Or UkLager7.Modifierad() _
                  Or UkLager8.Modifierad() _
                  Or UkLager9.Modifierad() _
                  Or UkLager10.Modifierad()
    End Function

    ''' <summary>
    ''' Saves the inputs only when something changed and reports whether it did.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Dim res As Boolean = Modifierad()
        If res Then
            SetIndataParam()
        End If
        Return res
    End Function

''' <summary>
''' Maps layer index 0 to OkLager1 through 9 to OkLager10; any other index returns 0.
''' </summary>
Public Function ValueLayerTop(ByVal Layer As Short) As Short
    Select Case Layer
        Case 0
            ValueLayerTop = OkLager1.num
        Case 1
            ValueLayerTop = OkLager2.num
        Case 2
            ValueLayerTop = OkLager3.num
        Case 3
            ValueLayerTop = OkLager4.num
        Case 4
            ValueLayerTop = OkLager5.num
        Case 5
            ValueLayerTop = OkLager6.num
        Case 6
            ValueLayerTop = OkLager7.num
        Case 7
            ValueLayerTop = OkLager8.num
        Case 8
            ValueLayerTop = OkLager9.num
        Case 9
            ValueLayerTop = OkLager10.num
    End Select
    Return ValueLayerTop
End Function

''' <summary>
''' Bottom-side counterpart of ValueLayerTop, with the same index mapping and 0 outside 0 to 9.
''' </summary>
Public Function ValueLayerBottom(ByVal Layer As Short) As Short

    Select Case Layer
        Case 0
            ValueLayerBottom = UkLager1.num
        Case 1
            ValueLayerBottom = UkLager2.num
        Case 2
            ValueLayerBottom = UkLager3.num
        Case 3
            ValueLayerBottom = UkLager4.num
        Case 4
            ValueLayerBottom = UkLager5.num
        Case 5
            ValueLayerBottom = UkLager6.num
        Case 6
            ValueLayerBottom = UkLager7.num
        Case 7
            ValueLayerBottom = UkLager8.num
        Case 8
            ValueLayerBottom = UkLager9.num
        Case 9
            ValueLayerBottom = UkLager10.num
    End Select
    Return ValueLayerBottom
End Function

''' <summary>
''' Clears both dictionaries, then adds every layer whose field is nonzero, so a field set back to 0
''' removes its layer. The Short is tested as a Boolean, where nonzero counts as True.
''' </summary>
Public Sub Define()

    clear()
    For Layer = 0 To 9
        If ValueLayerTop(Layer) Then Define(enumSectionSide.eTop, Layer, ValueLayerTop(Layer))
        If ValueLayerBottom(Layer) Then Define(enumSectionSide.eBottom, Layer, ValueLayerBottom(Layer))
    Next

End Sub
End Class
