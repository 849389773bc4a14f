' Ties a concrete section to its material, geometry, and top and bottom reinforcement, and holds
' shared helpers. TensionSide decides from the section forces which face is in tension.
' SetSectionTensionSide passes that side to both working reinforcement objects and to Section,
' whose width array is then reversed. The status functions turn result codes into report text.
Option Strict Off
Option Explicit On
Public Class clsSectionConcrete

    Public Concrete As clsConcrete
    Public Section As clsSection
    Public AsTop As clsRebar
    Public AsBottom As clsRebar
    Protected Asc As clsRebar
    Protected Ast As clsRebar
    Private Const deps As Single = 0.001 'Liten justeringsfaktor för gränsfall, definerad som i ASV
    Protected eSectionTension As enumSectionTensionSide
#Region "Shared program code"
    ''' <summary>
    ''' Asc and Ast must already refer to rebar objects; each recomputes with calcd after taking the
    ''' side.
    ''' </summary>
    Protected Sub SetSectionTensionSide(ByVal eSectionTension As enumSectionTensionSide)
        Asc.eSectionTension = eSectionTension
        Asc.calcd()
        Ast.eSectionTension = eSectionTension
        Ast.calcd()
        Section.eSectionTension = eSectionTension
    End Sub
    ''' <summary>
    ''' Sign test of -MEd + NEd·(h/2 + en). Example: MEd = 0, NEd = 100, h = 0.5, en = 0.1 gives 35
    ''' &gt; 0, so eTop. NEd = 0 with a positive MEd, or an exact zero, gives eBottom.
    ''' </summary>
    Public Function TensionSide(ByRef NEd As Single, ByRef MEd As Single, ByRef h As Single, ByRef en As Single) As enumSectionTensionSide
        If (-MEd + NEd * (h / 2 + en)) > 0 Then
            TensionSide = enumSectionTensionSide.eTop
        Else
            TensionSide = enumSectionTensionSide.eBottom
        End If
    End Function
    Public WriteOnly Property matt() As typeSectionGeometry
        Set(value As typeSectionGeometry)
            ' Both reinforcement objects take the height before Section takes the geometry and
            ' rebuilds its widths.
            AsTop.Init(value.h)
            AsBottom.Init(value.h)
            Section.Matt = value
        End Set
    End Property
#End Region
#Region "Shared program code"
    Public Shared Function SLSStatusCode(e As enumSLSStatusCode) As String
        Select Case e
            Case enumSLSStatusCode.I
                SLSStatusCode = "Std I"
            Case enumSLSStatusCode.II
                SLSStatusCode = "Std II"
            Case enumSLSStatusCode.III
                SLSStatusCode = "Std III"
            Case enumSLSStatusCode.SectionError
                SLSStatusCode = "Tvärsnittets utfomning felaktigt"
            Case enumSLSStatusCode.ToManyLayers
                SLSStatusCode = "För många armeringslager"
            Case Else
                SLSStatusCode = "Ok"
        End Select
    End Function
    Public Shared Function AsvFmStatusCode(e As enumAsvFmStatusCode) As String
        Select Case e
            Case enumAsvFmStatusCode.LTB
                AsvFmStatusCode = "Livtryckbrott, VEd>VRdmax"
            Case enumAsvFmStatusCode.VrdcOK
                AsvFmStatusCode = "Tvärsnittets klarar sig utan skjuvarmering"
            Case Else
                AsvFmStatusCode = "Ok"
        End Select
    End Function
#End Region

End Class
''' <summary>
''' Result holder for a state-I calculation; init zeroes every field before reuse.
''' </summary>
Public Class clsSectionConcreteSLSStdI
    Public Z As Single
    Public Areaid As Single
    Public Iyid As Single 'Stelhet övertas av andra klasser
    Public ztpid As Single
    Public Sigmacc As Single
    Public Sigmact As Single
    Public Sigmasc As Single
    Public Sigmast As Single
    Public Sigmastedge As Single
    Public k1 As Single
    Public k2 As Single
    Public Mdcracked As Single
    Public Sub init()
        Z = 0
        Areaid = 0
        Iyid = 0
        ztpid = 0
        Sigmacc = 0
        Sigmact = 0
        Sigmasc = 0
        Sigmast = 0
        Sigmastedge = 0
        k1 = 0
        k2 = 0
        Mdcracked = 0
    End Sub
End Class
