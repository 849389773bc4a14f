''' <summary>
''' Describes one catalogue entry: its name variants, its standard, yield and ultimate strengths
''' with optional values for thick material, and a weld factor used in the weld strength formulas.
''' Contains both tests a name and remembers which variant matched. Grade, Desc and Description then
''' report that variant, so a successful Contains must come before them.
''' </summary>
Public Class clsSteelGrade
    Public ListSteelGrades As List(Of String)
    Public eStandard As enumSteelStandard

    Private m_Modifierad As Boolean = False
    Private m_IdGrade As Integer = -10
    Private m_bDefined40mm As Boolean = False
    Private m_fy As Single
    Private m_fu As Single
    Private m_fy40 As Single
    Private m_fu40 As Single
    Private m_Betaw As Single

    ''' <summary>
    ''' Indexed directly by eStandard, so the order of this list must follow the order of the
    ''' enumSteelStandard values.
    ''' </summary>
    Private ListStandards As List(Of String) = New List(Of String) From {
        "EN 10025-2",
        "EN 10025-3",
        "EN 10025-4",
        "EN 10210-1",
        "EN 10219-1",
        "EN 10149-2"
    }

    ''' <summary>
    ''' Sets separate strengths for thicknesses from 40 upward, which fy and fu then choose between.
    ''' </summary>
    Public Sub New(ByVal szSteelGrade As List(Of String), ByVal eStandard As enumSteelStandard, ByVal fy As Single, ByVal fu As Single, ByVal fy40 As Single, ByVal fu40 As Single, ByVal Betaw As Single)
        Me.ListSteelGrades = szSteelGrade
        Me.eStandard = eStandard
        Me.m_fy = fy
        Me.m_fu = fu
        Me.m_fy40 = fy40
        Me.m_fu40 = fu40
        Me.m_bDefined40mm = True
        Me.m_Modifierad = False
        Me.m_Betaw = Betaw
    End Sub

    ''' <summary>
    ''' Gives no thick-material values, so fy and fu return the single fy and fu for any thickness.
    ''' </summary>
    Public Sub New(ByVal szSteelGrade As List(Of String), ByVal eStandard As enumSteelStandard, ByVal fy As Single, ByVal fu As Single, ByVal Betaw As Single)
        Me.ListSteelGrades = szSteelGrade
        Me.eStandard = eStandard
        Me.m_fy = fy
        Me.m_fu = fu
        Me.m_bDefined40mm = False
        Me.m_Modifierad = False
        Me.m_Betaw = Betaw
    End Sub

    Public Overloads Function Contains(ByVal szSteelGrade As String) As Boolean
        Dim idx% = Me.ListSteelGrades.IndexOf(szSteelGrade)
        If idx = -1 Then
            Return False
        Else
            Me.m_IdGrade = idx
            Return True
        End If

    End Function

    Public Function Grade() As String
        Return Me.ListSteelGrades(Me.m_IdGrade)
    End Function

    Public Function Desc() As String
        Return Me.ListSteelGrades(Me.m_IdGrade) & "/" & Me.ListStandards(eStandard)
    End Function

    Public Function Description() As String
        Return Me.ListSteelGrades(Me.m_IdGrade) & " " & Me.ListStandards(eStandard)
    End Function

    Public Function Standard() As String
        Return Me.ListStandards(eStandard)
    End Function

    Public Function fy(ByRef tf As Single) As Single
        ' tf is scaled by 1000 and rounded to an integer. So tf = 0.012 gives 12 and returns m_fy,
        ' while tf = 0.040 gives 40 and returns m_fy40 when thick values are defined.
        Dim t% = CInt(tf * 1000)
        If Me.m_bDefined40mm Then
            If t < 40 Then
                Return Me.m_fy
            Else
                Return Me.m_fy40
            End If
        Else
            Return Me.m_fy
        End If
    End Function

    Public Function fu(ByRef tf As Single) As Single
        ' Uses the same thickness split as fy.
        Dim t% = CInt(tf * 1000)
        If Me.m_bDefined40mm Then
            If t < 40 Then
                Return Me.m_fu
            Else
                Return Me.m_fu40
            End If
        Else
            Return Me.m_fu
        End If
    End Function

    Public ReadOnly Property Ek() As Single
        Get
            Return 210
        End Get
    End Property

    Public ReadOnly Property Gk() As Single
        Get
            Return 81
        End Get
    End Property

    Public ReadOnly Property Alpha() As Single
        Get
            Return 0.000012
        End Get
    End Property


    Public Property Modifierad() As Boolean
        Get
            Return Me.m_Modifierad
        End Get
        Set(ByVal pT As Boolean)
            Me.m_Modifierad = pT
        End Set
    End Property

    Public ReadOnly Property ToolTipText() As String
        Get
            Select Case eStandard
                Case enumSteelStandard.EN10025_2
                    Return "HEA, IPE,L, UNP, UPE"
                Case enumSteelStandard.EN10210_1
                    Return "VKR"
                Case enumSteelStandard.EN10219_1
                    Return "KKR,KCKR"
                Case Else
                    Return ""
            End Select
        End Get
    End Property

    Function fvwd(tf As Single) As Single
        ' Computes weld shear strength as fu/√3/(βw·γM2), with γM2 = 1.2, or 1.35 when
        ' clsEcNad.NadDenmark is true. For fu = 510 and βw = 0.9 this gives 510/1.732/1.08 ≈
        ' 272.6.
        Dim gammaM2 As Single = 1.2F
        If clsEcNad.NadDenmark() Then gammaM2 = 1.35F
        Return Me.fu(tf) / Math.Sqrt(3) / (Me.m_Betaw * gammaM2)
    End Function

    Function fwu(tf As Single) As Single
        ' Uses the same partial factor choice as fvwd but without the √3 division, so fu = 510 and
        ' βw = 0.9 give 510/1.08 ≈ 472.2.
        Dim gammaM2 As Single = 1.2F
        If clsEcNad.NadDenmark() Then gammaM2 = 1.35F
        Return Me.fu(tf) / (Me.m_Betaw * gammaM2)
    End Function

End Class
