''' <summary>
''' Drives one timber column design. It owns the column, its section, materials, section forces,
''' graphics and a coordinate transformer, and routes input, recalculation, reports and mouse
''' hit-testing through them. Several calls go to the global cyraDex.Construction rather than to Me,
''' so they act on this instance only when it is that global object. Initialize must run after
''' construction: it generates the columns, refreshes the input state and recalculates the section.
''' PelarId selects an entry of Pelare.Lista; -1 means no selection, which turns off graphics and
''' gives reports no column id.
''' </summary>
Public Class clsEc502

    Enum enumRapportTyp
        eRapport_Standard

        eRapport_Vindlaster
    End Enum

    Public Calculate As New clsCalc
    Public Section As clsEc5_Section
    Public Material As New clsMaterial
    Public Pelare As New clsColumn_ec502
    Public SectionForce As New clsSectionForceList

    Private meRapportTyp As enumRapportTyp

    Public Property Typ() As enumRapportTyp
        Set(ByVal value As enumRapportTyp)
            meRapportTyp = value
        End Set
        Get
            Return meRapportTyp
        End Get
    End Property

    Public Sub SetIndataParam()

        Section.SetIndataParam()

        Pelare.SetIndataParam()

    End Sub
    Public Sub GetIndataParam()

        Section.GetIndataParam()

        Pelare.GetIndataParam()

    End Sub

    ''' <summary>
    ''' Columns are regenerated only when MattModifierad reports changed dimensions. The section is
    ''' recalculated on every call, and the result is always True.
    ''' </summary>
    Public Function CheckModifierad(Optional ByVal bCalc As Boolean = False) As Boolean

        Dim bEndring As Boolean

        bEndring = True

        Pelare.IndataModifierad()

        If Pelare.MattModifierad() Then

            Pelare.GenColumns()

        End If

        calc()

        Return bEndring

    End Function

    Public Class clsCalc


        Public Sub Analys()

            cyraDex.Construction.calc()

        End Sub
    End Class


    Private iRecNr As Integer
    Private szStalKval, szTyp, szId As String

    Private cBuckForh As String
    Private cRot90, cStagad_veka, cStagad_Kontinuerligt As String

    Private fLv1, fLv2 As Single

    Private fLky As Single
    Private fLkz As Single

    Private lAntalSnitt As Integer

    Private fpsi As Single

    Private ffy As Single
    Private fh, fb, ftf As Single

    Private eMomentfordelning As Integer

    Private m_PelarId As Integer
    Private m_MaxGavelPelarLangd As Single
    Private m_MedelGavelPelarLangd As Single

    Public lNoElement As Integer

    Property PelarId() As Integer
        Get
            Return m_PelarId
        End Get
        Set(ByVal Value As Integer)
            m_PelarId = Value
        End Set
    End Property

    ReadOnly Property AntalSnitt() As Integer
        Get
            Return SectionForce.Antal
        End Get
    End Property

    ReadOnly Property szPelarId() As String
        Get
            ' -1 is the no-selection value set in the constructor. Any other value must be a valid
            ' index into Pelare.Lista, whose entry is cast to typeColumn.
            If m_PelarId = -1 Then
                Return Nothing
            Else
                Return CType(Pelare.Lista(m_PelarId), typeColumn).id
            End If
        End Get
    End Property
    ReadOnly Property DrawGraphichs() As Boolean
        Get
            Return Not (m_PelarId = -1)
        End Get
    End Property

    Sub New()

        m_PelarId = -1

        ' Default geometry: spacings of 1.2, lengths of 3, and roof tributary widths of 12 by 7.2,
        ' which Inner_bjl and Inner_Tak later halve or copy.
        With Pelare

            .Taklutning.Lista.Index = 11

            .Delning_x.num = 1.2
            .Delning_y.num = 1.2
            .Langd.num = 3
            .Langd_Langsida.num = 3
            .Load.Stagn_Tak_bx.num = 12
            .Load.Stagn_Tak_by.num = 7.2

        End With

        ' Created after Pelare's defaults are set; Lky 3 matches the default length of 3.
        Section = New clsEc5_Section

        With Section

            .Lky.num = 3
            .Lkz.num = 1

        End With

    End Sub

    Public Sub Initialize()

        Pelare.GenColumns()

        Pelare.IndataModifierad()

        calc()

    End Sub

    Public Sub Report()

        ' The standard report prints loads, the section and load combinations. The wind report
        ' prints loads with the wind flag set, then the wind-load table. Any other value prints
        ' nothing.
        Select Case meRapportTyp

            Case enumRapportTyp.eRapport_Standard

                Pelare.Load.Report(szPelarId, False, Pelare, "J")
                cyraDex.Construction.Section.report()
                cyraDex.Construction.Pelare.ReportComb()

            Case enumRapportTyp.eRapport_Vindlaster

                Pelare.Load.Report(szPelarId, True, Pelare, "J")
                Pelare.ReportWindLoads()

        End Select

    End Sub


    Public oTrnKrd As New clsTrnKrd

    Public Graphics As New clsGraphics

    ''' <summary>
    ''' Field initialisers run in declaration order and Pelare is declared earlier, so this takes
    ''' Pelare.Load as it stands at construction. Its type is Object, so its members are bound late.
    ''' </summary>
    Public Load As Object = Pelare.Load

    Public CombListText As New List(Of String)

    Public visaEfP1KN As Boolean = False

    Public visaDef As Boolean = False

    Public visaKnacklangd As Boolean = True

    Public Function MouseMove(ByVal x As Single, ByVal y As Single, _
                              ByRef drawObjects As List(Of clsDrawObject)) As String

        Dim lX As Integer
        Dim lZ As Integer

        lX = CInt(x)
        lZ = CInt(y)

        Dim obj As clsDrawObject

        ' Walks the list from last to first, so later objects are tested first and the first hit
        ' wins. Each object's start offset is subtracted (x 150 with lxstart 100 gives 50), and
        ' transformed objects are also mapped through oTrnKrd before the hit test.
        For index = drawObjects.Count - 1 To 0 Step -1

            obj = drawObjects.Item(index)

            lX = CInt(x - obj.lxstart)
            lZ = CInt(y - obj.lzstart)

            If obj.bTransform Then

                oTrnKrd.lTrnKrdGL(lX, lZ)

            End If

            ' A label is produced only for geometry or click-text that carries a real column id;
            ' other hits let the loop go on to earlier objects.
            If obj.Klickad(lX, lZ) Then

                If obj.id <> -1 Then

                    If obj.bGeometri Or obj.bKlickText Then

                        With CType(cyraDex.Construction.Pelare.Lista(obj.id), typeColumn)

                            If .Kryss Then

                                Return "Pelare vid kryss " & .id

                            Else

                                Return "Pelare " & .id

                            End If

                        End With

                    End If
                End If
            End If
        Next

        Return "Flytta markören över det du vill ändra"

    End Function

    Public Sub calc()

        cyraDex.Construction.Section.Calc()

    End Sub

End Class
