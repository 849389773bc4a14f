''' <summary>
''' Wraps one cross-section row whose concrete object is picked by enumSectionType:
''' clsTvarsnittMatt, clsSteelProfile or clsTvarsnittIyArea. Section is declared without a type, so
''' every call on it is late-bound and resolved on whichever class was created. Steel profiles are
''' loaded and stored through the clsSteelProfileList singleton keyed by Id, while the other kinds
''' read and write their own input parameters. The Id setter also pushes the value into Section, so
''' a section must exist before Id is assigned.
''' </summary>
Public Class clsSectionTypeSection
    Public SectionType As enumSectionType
    ''' <summary>
    ''' Stays Nothing if the first constructor gets an enum value outside the three cases.
    ''' </summary>
    Public Section
    Sub New(eSectionType As enumSectionType)
        SectionType = eSectionType
        Select Case eSectionType
            Case enumSectionType.ematt
                Section = New clsTvarsnittMatt()
            Case enumSectionType.estal
                Section = New clsSteelProfile()
            Case enumSectionType.eIyArea
                Section = New clsTvarsnittIyArea()
        End Select
    End Sub
    Sub New(eSectionType As enumSectionType, section As Object)
        SectionType = eSectionType
        Me.Section = section
    End Sub
    Public Function Modifierad() As Boolean
        Modifierad = Section.Modifierad
    End Function
    Private m_Id As Integer
    Public Property Id As Integer
        Get
            Return m_Id
        End Get
        Set(value As Integer)
            m_Id = value
            Section.id = value
        End Set
    End Property
    Public Sub GetIndataParam()
        Select Case SectionType
            Case enumSectionType.estal
                ' The wrapped object is replaced by the profile the list returns for this Id.
                Section = clsSteelProfileList.Instance.GetProfileWithIndataParam(Id)
            Case Else
                Section.GetIndataParam()
        End Select
        Modifierad()
    End Sub
    Public Sub SetIndataParam()
        Select Case SectionType
            Case enumSectionType.estal
                clsSteelProfileList.Instance.SetIndataParam(Id, Section)
            Case Else
                Section.SetIndataParam()
        End Select
    End Sub
    Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function
    Public Sub Data2For()
        Select Case SectionType
            Case enumSectionType.estal
                ' Steel profiles get the one-based number Id + 1; the other kinds use their own Id
                ' internally.
                Section.Data2For(Id + 1)
            Case enumSectionType.ematt
                Section.Data2For()
            Case Else
                Section.Data2For()
        End Select
        Modifierad()
    End Sub
End Class
