''' <summary>
''' Fatigue-check input. It holds permanent, variable and cyclic section forces for bending and
''' shear, and a choice among three listed methods. It also holds lambda factors, a span cycle count
''' and a bending radius, each given a range and a default in New. Metod maps the list index to
''' enumMethod, and RoadBridge and Palmgren_Miner_rule are derived from it.
''' Modifierad_SetIndataParam pushes the parameters only when Modifierad reports a change, and
''' clsConcreteDesigner folds the returned flag into its own change test.
''' </summary>
Public Class clsFatigue

#Region "Public variable"
    Public PermBending As New clsSectionForce_bas(clsSectionForce_bas.enumType.FatPermBend)
    Public PermShear As New clsSectionForce_bas(clsSectionForce_bas.enumType.FatPermShear)
    Public VarBending As New clsSectionForce_bas(clsSectionForce_bas.enumType.FatVarBend)
    Public VarShear As New clsSectionForce_bas(clsSectionForce_bas.enumType.FatVarShear)
    Public Shear As New clsShear
    Public CyclicBending As New clsSectionForce_bas(clsSectionForce_bas.enumType.FatCyclicBend)
    Public CyclicShear As New clsSectionForce_bas(clsSectionForce_bas.enumType.FatCyclicShear)
    Public Method As New clsAlternativLista
    Public Lambda_c As New clsFlyttal
    Public Lambda_s_span As New clsFlyttal
    Public Lambda_s_support As New clsFlyttal
    Public Reduction_bent_stirrups As New clsCheckJN()
    Public SpanCykler As New clsFlyttal
    Public BockningsRadie As New clsFlyttal

    Public StatusList As New Dictionary(Of Integer, List(Of enumFatStatus))

     'Modul
    Public FatBendFile As New clsFatBendBuffer

#End Region
#Region "Private variable"
    Private m_KurvaSst As enumKurvaSst

    Private MxDFstTop As Single
    Private MxDFstBottom As Single

#End Region

#Region "Properties - Accessors"

    ''' <summary>
    ''' The list index is cast straight to enumMethod, so the enum values must match the order of
    ''' the AddItem calls in New.
    ''' </summary>
    Public Property Metod As enumMethod
        Get
            Metod = CType(Method.Index, enumMethod)
        End Get
        Set(value As enumMethod)
            Method.Index = value
        End Set
    End Property

    Public ReadOnly Property RoadBridge As Boolean
        Get
            Return Metod = enumMethod.eMethod_NN2Road_bridge
        End Get
    End Property

    Public ReadOnly Property Palmgren_Miner_rule As Boolean
        Get
            Palmgren_Miner_rule = Metod = enumMethod.eMethod_Palmgren_Miner_rule
        End Get
    End Property

    Public WriteOnly Property KurvaSst As enumKurvaSst
        Set(ByVal Value As enumKurvaSst)
            m_KurvaSst = Value
        End Set
    End Property

#End Region

    Sub New()

    ' Three method entries; index 0 selects the road bridge method by default.
    Method.MaxAntal = 3
    Method.AddItem = "NN.2 Road bridge"
    Method.AddItem = "NN.3 Railway bridge"
    Method.AddItem = "Palmgren-Miner rule"
    Method.Index = 0

    ' Span cycles are limited to 1 000 to 990 000 000 and default to 1 000 000.
    With SpanCykler
            .MinTal = 1000
            .MaxTal = 990000000
            .FormatTal = "###0"
            .Base = -3
            .num = 1000000
        End With

        ' The three lambda factors share one range, 0.5 to 3, each defaulting to 1.
        With Lambda_c
            .MinTal = 0.5
            .MaxTal = 3
            .FormatTal = "0.00"
            .num = 1
        End With

        With Lambda_s_span
            .MinTal = 0.5
            .MaxTal = 3
            .FormatTal = "0.00"
            .num = 1
        End With
        With Lambda_s_support
            .MinTal = 0.5
            .MaxTal = 3
            .FormatTal = "0.00"
            .num = 1
        End With
        ' Bending radius range is 0.01 to 0.4, with default 0.064.
        With BockningsRadie
            .MinTal = 1 / 100
            .MaxTal = 2 / 5
            .FormatTal = "###0"
            .num = 0.064
        End With

        Reduction_bent_stirrups.Value = True

    End Sub
    ' Modul
    Public Function Modifierad() As Boolean

    End Function
    ''' <summary>
    ''' Returns the change flag so callers can Or it into their own test, and pushes the parameters
    ''' only when it is True.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then
            SetIndataParam()
        End If
    End Function
    ' Modul
    Public Sub SetIndataParamSectionForces()
    End Sub
    'Modul
    Public Sub SetIndataParam()

    End Sub
    'Modul
    Public Sub GetIndataParamSectionForces()
    End Sub
    'Modul

    Public Sub GetIndataParam()
    End Sub
    Public WriteOnly Property SetAndGetIndataParam As Boolean
        Set(value As Boolean)
        End Set
    End Property
    Public Sub Clear()
    End Sub

    'Modul

    Public Function Valid() As Boolean

    End Function

#Region "Beräkning"
    Public Sub calc(ByVal Lines As clsLines, ByVal CurrentNoOfSections As Integer, ByVal CalcActual As clsAsActualBendingBuffer, ByVal AsShear As clsAsShear, ByVal DimConcreteFatigue As clsSectionConcreteSLS, ByVal Stirrup As clsStirrup)
    End Sub

    Public Sub Report(ByVal Lines As List(Of Integer), ByVal NumberOfSections As Integer)

    End Sub
    Public Sub Result(ByVal Lines As List(Of Integer), ByVal NumberOfSections As Integer, ByVal fcdfat As Single, ByVal Stirrup As clsStirrup)
    End Sub

    Function GetMaxSst() As Single
    End Function

    Public Sub GetPunkterSst(ByVal line As Integer, ByVal CurrentNoOfSections As Integer, ByRef e As enumEnvelope, ByRef MaxSst As Single, ByRef x As List(Of Single), ByRef y As List(Of Single))
    End Sub
#End Region
End Class
