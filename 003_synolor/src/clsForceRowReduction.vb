''' <summary>
''' Holds one support row of section-force reduction settings: a moment code, a shear code and a
''' support width. irad is the row index for the input store and iUpplag is the number shown in
''' Text. The single-letter codes are held as text in clsAlternativ and mapped to
''' enumForceRowReduction through eMoment and eTvarkraft. Modifierad ORs the change state of the
''' three editable values.
''' </summary>
Public Class clsForceRowReduction
    Public Moment As clsAlternativ
    Public Tvarkraft As clsAlternativ
    Public UpplagsBredd As clsFlyttal
    Public irad As Integer
    Public iUpplag As Integer
    Public RedSection As Integer
    Public Left As Boolean
    Public FromSection As Integer
    Public ToSection As Integer
    Public Sub New()
        Moment = New clsAlternativ
        Tvarkraft = New clsAlternativ
        UpplagsBredd = New clsFlyttal(0.1!, 2, "#0", 0.5!)
        ' Moment accepts R, K, E and I. Shear accepts only K, E and I. Both start at I, which maps
        ' to None.
        Moment.TillatnaTecken = "RKEI"
        Moment.Value = "I"
        Tvarkraft.TillatnaTecken = "KEI"
        Tvarkraft.Value = "I"
    End Sub
    ''' <summary>
    ''' Or evaluates all three operands, so each value's Modifierad is called every time.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return Tvarkraft.Modifierad() Or Moment.Modifierad() Or UpplagsBredd.Modifierad()
    End Function
    Public Sub SetIndataParam()
        ' irad is used as the row index, so each support row is stored under its own slot for the
        ' same keys.
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSnittkraft_Reduktion_Stod_rad_Md, Moment.Value, irad, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eSnittkraft_Reduktion_Stod_rad_Vd, Tvarkraft.Value, irad, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Reduktion_Stod_rad_UpplBredd, UpplagsBredd.num, irad, 0)
    End Sub
    Public Sub GetIndataParam()
        Moment.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.eSnittkraft_Reduktion_Stod_rad_Md, irad, 0)
        Tvarkraft.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.eSnittkraft_Reduktion_Stod_rad_Vd, irad, 0)
        UpplagsBredd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Reduktion_Stod_rad_UpplBredd, irad, 0)
    End Sub
    ''' <summary>
    ''' MemberwiseClone makes a shallow copy. The clone shares its Moment, Tvarkraft and
    ''' UpplagsBredd objects with the original, so editing their values in one changes the other.
    ''' Only the Integer and Boolean fields are independent.
    ''' </summary>
    Public Function Kopia() As clsForceRowReduction
        Return CType(MemberwiseClone(), clsForceRowReduction)
    End Function
    Public ReadOnly Property Text() As String
        Get
            ' Uses iUpplag, not irad, so an iUpplag of 3 gives "Support 3".
            Return "Support " & iUpplag.ToString("0")
        End Get
    End Property
    Public Property eMoment As enumForceRowReduction
        Get
            Select Case Moment.Value
                Case "K" : Return enumForceRowReduction.SupportEdge
                Case "R" : Return enumForceRowReduction.rb8
                Case "E" : Return enumForceRowReduction.FE_ElementEdge
                ' Any other letter, including I, reads as None.
                Case Else : Return enumForceRowReduction.None
            End Select
        End Get
        Set(value As enumForceRowReduction)
            Select Case value
                Case enumForceRowReduction.SupportEdge : Moment.Value = "K"
                Case enumForceRowReduction.rb8 : Moment.Value = "R"
                Case enumForceRowReduction.FE_ElementEdge : Moment.Value = "E"
                Case Else : Moment.Value = "I"
            End Select
        End Set
    End Property
    Public Property eTvarkraft As enumForceRowReduction
        Get
            Select Case Tvarkraft.Value
                Case "K" : Return enumForceRowReduction.SupportEdge
                Case "E" : Return enumForceRowReduction.FE_ElementEdge
                Case Else : Return enumForceRowReduction.None
            End Select
        End Get
        Set(value As enumForceRowReduction)
            ' rb8 has no shear letter, so both rb8 and None store "I". Setting rb8 therefore reads
            ' back as None.
            Select Case value
                Case enumForceRowReduction.SupportEdge : Tvarkraft.Value = "K"
                Case enumForceRowReduction.FE_ElementEdge : Tvarkraft.Value = "E"
                Case Else : Tvarkraft.Value = "I"
            End Select
        End Set
    End Property

End Class
