''' <summary>
''' Kraft Moment i tvärsnitt
''' </summary>

Public Class clsBeam
    Inherits clsBeam_bas
    Public visaKnacklangd As Boolean = False

    Public Section As New clsEc5_Section

    'Option indata parameterfil i EC 3 Kap 4.5
    Public InputData As clsSteelInputData

    Public visaDef As Boolean = True

    ''' <summary>The design section forces of each span (fack) that Section.Calc checks.</summary>
    Public SectionForce As New clsSectionForceList

    ''' <summary>
    ''' Counts the section-force entries by delegating to SectionForce.Antal.
    ''' </summary>
    Public ReadOnly Property AntalSnitt() As Integer
        Get
            Return SectionForce.Antal
        End Get
    End Property

    Sub New(eSectionType As enumSectionType)
        MyBase.New(eSectionType)
    End Sub

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Only eTraElement seeds defaults: the section is reset to its default beam dimension and the
    ''' column, roof and floor load fields get fixed starting numbers. Any other value goes straight
    ''' to Initialize, which in every case runs after any defaults are in place.
    ''' </summary>
    Public Overrides WriteOnly Property ElementTyp() As enumElement
        Set(value As enumElement)
            Select Case value
                Case enumElement.eTraElement
                    Section.SetDefaultBalkDimension()
                    Load.Column.Forces.NEd_SLS.num = 0
                    Load.Column.Forces.NEd_ULS.num = 18
                    Load.Column.Forces.NEd_Accident.num = 0
                    Load.Column.Delning.num = 1.2
                    Load.Column.Egentyngd.num = 0.1
                    Load.Column.Beamweight.num = 0.1
                    Load.Column.Lkx.num = 2.5
                    Load.Column.Lky.num = 0.4

                    Load.Roof.Delning.num = 1.2
                    Load.Roof.Egentyngd.num = 0.4
                    Load.Roof.Beamweight.num = 0.1

                    Load.Floor.Delning.num = 0.6
                    Load.Floor.Egentyngd.num = 0.1
                    Load.Floor.Beamweight.num = 0.1

            End Select
            Initialize(value)
        End Set
    End Property
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Combines the base flag with a climate-class change. Load.kdef is refreshed from the section
    ''' on every call. GenerateLoadComb is ORed with itself, so once true it stays true through this
    ''' method and also makes the result true.
    ''' </summary>
    Public Overrides Function Modifierad() As Boolean
        Dim bModifierad As Boolean = MyBase.Modifierad
        Load.kdef = Section.kdef
        GenerateLoadComb = Section.Klimatklass.Modifierad Or GenerateLoadComb
        bModifierad = bModifierad Or GenerateLoadComb
        Return bModifierad
    End Function

    Public Overrides ReadOnly Property BalkFargLiv() As synolor.enumFarg
        Get
            Return enumFarg.eYellow
        End Get
    End Property

    Public Overrides ReadOnly Property BalkFargFlans() As enumFarg
        Get
            Return enumFarg.eYellow
        End Get
    End Property

    Public Overrides ReadOnly Property Limtra() As Boolean
        Get
            Return Section.Limtra
        End Get
    End Property
    ''' <summary>
    ''' True only when the load is of type FloorBeam.
    ''' </summary>
    Function visaEfP1KN() As Boolean
        Return Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam
    End Function
    Protected Overrides Sub Section_Data2For()
        Section.Data2For()
    End Sub

    Protected Overrides Function Section_Modifierad_SetIndataParam() As Boolean
        Return Section.Modifierad_SetIndataParam
    End Function

    ''' <summary>
    ''' The base parameters are written before the section's.
    ''' </summary>
    Public Overrides Sub SetIndataParam()
        MyBase.SetIndataParam()
        Section.SetIndataParam()
    End Sub

    ''' <summary>
    ''' Reads in the same order that SetIndataParam writes: base first, then the section.
    ''' </summary>
    Public Overrides Sub GetIndataParam()
        MyBase.GetIndataParam()
        Section.GetIndataParam()
    End Sub
End Class

''' <summary>
''' Sizes are held in metres and text shows them in millimetres. For example, b = 0.125 and h = 0.5
''' with eHomogent give "125x500 " followed by the quality enum name with every lowercase letter e
''' removed, not only the leading one.
''' </summary>
Public Class BalkDimension
    Public b As Single
    Public h As Single
    Public text As String
    Public eTvarsnitt As enumTvarsnittEc5
    Public eKvalitet As enumKvalitetEc5
    Public Sub New(b As Single, h As Single, eTvarsnitt As enumTvarsnittEc5, eKvalitet As enumKvalitetEc5)
        Me.b = b
        Me.h = h
        Me.eTvarsnitt = eTvarsnitt
        Select Case eTvarsnitt
            Case enumTvarsnittEc5.eHomogent

                text = (b * 1000).ToString & "x" & (h * 1000).ToString & " " & Replace(eKvalitet.ToString, "e", "")

            Case enumTvarsnittEc5.eLimtra

                text = "Limträ " & (b * 1000).ToString & "x" & (h * 1000).ToString & " " & Replace(eKvalitet.ToString, "e", "")
            ' Any other cross-section type gets a fixed prefix and no quality suffix.
            Case Else
                text = "Kerto " & (b * 1000).ToString & "x" & (h * 1000).ToString
        End Select
        Me.eKvalitet = eKvalitet

    End Sub

End Class
