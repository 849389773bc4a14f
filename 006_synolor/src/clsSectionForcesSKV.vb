''' <summary>
''' Fetches section forces for one member from the frame's section-force routine and writes
''' positions with ultimate shear and moment as semicolon-separated rows to a buffered SKV file.
''' Callers set the member, the combination indices and the file path. They then call the Make
''' methods, InitSKV once, SectionForcesToSKV for each member and WriteToFileSKV last. The running x
''' coordinate kept between SectionForcesToSKV calls lets consecutive members be written end to end.
''' </summary>
Public Class clsSectionForcesSKV


    ''' <summary>
    ''' AdRow only buffers rows; WriteToFileSKV writes them out.
    ''' </summary>
    Private SkvFile As New clsFileXMLBuffert() 'Filen där alla sektionskrafter till LAP läggs ut

    ''' <summary>
    ''' Passed as the section count to each GetSnittkrafter call, and used as the last section's
    ''' index when m_xkrd is advanced.
    ''' </summary>
    Private Const m_lAntalSnitt As Integer = 9 ' Olämplig att ändra.SKV-filen kräver just 9 tal på varje rad. Genomgånskod funkar ej.

    'Definitera arrayer för sektionskrafter(0) anges en tom plats(funkar ej utan). Vore bra att ha även höger ändan i LAP men kan ej anges
    'annat är första "rutan"(0) och därför blir lång 9.
    Dim fUltMmaxMx(9) As Single '!!!locally defined
    Dim fUltMmaxNx(9) As Single '!!!locally defined
    Dim fUltMmaxVx(9) As Single '!!!locally defined
    Dim fUltMminMx(9) As Single '!!!locally defined
    Dim fUltMminNx(9) As Single '!!!locally defined
    Dim fUltMminVx(9) As Single '!!!locally defined
    Dim fUltVmaxMx(9) As Single '!!!locally defined
    Dim fUltVmaxNx(9) As Single '!!!locally defined
    Dim fUltVmaxVx(9) As Single '!!!locally defined
    Dim fUltVminMx(9) As Single '!!!locally defined
    Dim fUltVminNx(9) As Single '!!!locally defined
    Dim fUltVminVx(9) As Single '!!!locally defined
    Dim fScwMmaxMx(9) As Single '!!!locally defined
    Dim fScwMmaxNx(9) As Single '!!!locally defined
    Dim fScwMmaxVx(9) As Single '!!!locally defined
    Dim fScwMminMx(9) As Single '!!!locally defined
    Dim fScwMminNx(9) As Single '!!!locally defined
    Dim fScwMminVx(9) As Single '!!!locally defined
    ''' <summary>
    ''' Passed to all three GetSnittkrafter calls; SectionForcesToSKV reads entries 1 to 9 as the x
    ''' column.
    ''' </summary>
    Dim fx(9) As Single '!!!locally defined

    Dim m_iStang As Integer
    Dim m_iLkb As Integer
    Dim m_NodeNumber As Short
    Public WriteOnly Property Stang() As Short
        Set(value As Short)
            Me.m_iStang = value
        End Set
    End Property
    Dim m_iLkbUltimate As Short
    ''' <summary>
    ''' The constructor leaves this at 0, so the service crack width forces are fetched unless -1 is
    ''' set.
    ''' </summary>
    Dim m_iLkbServiceCrackWidth As Short
    Dim m_xkrd As Single
    Dim m_h As Single
    Dim m_bw As Single
    Dim m_bUpplagLeft As Boolean
    Dim m_bUpplagRight As Boolean
    Dim m_eTvrTyp As enumSectionType
    ''' <summary>
    ''' The M-extreme calls pass this as GetSnittkrafter's second argument; lVmaxVmin takes its
    ''' place in the V-extreme call.
    ''' </summary>
    Private Const lMmaxMmin As Integer = 3
    Private Const lVmaxVmin As Integer = 2
    Dim Input As Input
    Private inputList As New List(Of Object)
    Public WriteOnly Property UpplagLeft() As Boolean
        Set(value As Boolean)
            Me.m_bUpplagLeft = value
        End Set
    End Property
    Public WriteOnly Property UpplagRight() As Boolean
        Set(value As Boolean)
            Me.m_bUpplagRight = value
        End Set
    End Property
    Public WriteOnly Property TvrTyp() As enumSectionType
        Set(value As enumSectionType)
            Me.m_eTvrTyp = value
        End Set
    End Property
    Public WriteOnly Property h() As Single
        Set(value As Single)
            Me.m_h = value
        End Set
    End Property
    Public WriteOnly Property bw() As Single
        Set(value As Single)
            Me.m_bw = value
        End Set
    End Property
    Public WriteOnly Property UltimateLkb() As Short
        Set(value As Short)
            Me.m_iLkbUltimate = value
        End Set
    End Property
    Public WriteOnly Property ServiceCrackWidthLkb() As Short
        Set(value As Short)
            Me.m_iLkbServiceCrackWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Member and combination are sent one-based, e.g. Stang 0 and UltimateLkb 2 are passed as 1
    ''' and 3; lInit is passed on ByRef.
    ''' </summary>
    Public Sub MakeMmaxMminUltimateSectionForces(Optional ByRef lInit As Integer = 1)
        Call clsFrame.SectionForces.GetSnittkrafter(lInit, lMmaxMmin, Me.m_iStang + 1, Me.m_iLkbUltimate + 1, m_lAntalSnitt, fx, fUltMmaxMx, fUltMmaxNx, fUltMmaxVx, fUltMminMx, fUltMminNx, fUltMminVx)
    End Sub
    Public Sub MakeVmaxVminUltimateSectionForces(Optional ByRef lInit As Integer = 1)
        Call clsFrame.SectionForces.GetSnittkrafter(lInit, lVmaxVmin, Me.m_iStang + 1, Me.m_iLkbUltimate + 1, m_lAntalSnitt, fx, fUltVmaxMx, fUltVmaxNx, fUltVmaxVx, fUltVminMx, fUltVminNx, fUltVminVx)
    End Sub
    Public Sub MakeMmaxMminServiceCrackWidthSectionForces(Optional ByRef lInit As Integer = 1)
        Dim LkbService As Integer
        LkbService = Me.m_iLkbServiceCrackWidth
        ' A value of -1 skips the call and leaves the fScw arrays unchanged.
        If LkbService <> -1 Then
            Call clsFrame.SectionForces.GetSnittkrafter(lInit, lMmaxMmin, Me.m_iStang + 1, Me.m_iLkbServiceCrackWidth + 1, m_lAntalSnitt, fx, fScwMmaxMx, fScwMmaxNx, fScwMmaxVx, fScwMminMx, fScwMminNx, fScwMminVx)
        End If
    End Sub
    Private Sub Class_Initialize_Renamed()
        Me.m_iStang = 0
        Me.m_iLkb = 0
        Me.m_h = 0.5
        Me.m_bw = 0.4
        Me.m_xkrd = 0
        Me.m_NodeNumber = 0
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Public WriteOnly Property FilePathSKV() As String
        Set(value As String)
            Me.SkvFile.FilePath = value

        End Set
    End Property

    ''' <summary>
    ''' Typed Short, so only whole starting coordinates can be set, although m_xkrd is Single.
    ''' </summary>
    Public WriteOnly Property xkrd() As Short
        Set(value As Short)
            Me.m_xkrd = value
        End Set
    End Property

    Public Sub SectionForcesToSKV()
        Dim i As Integer
        ' One row x;V;M; per section from the ultimate Mmax arrays, e.g. fx(3)=1.5 with m_xkrd 10
        ' gives x 11.5. "0.##" keeps up to two decimals in the current culture's format.
        For i = 1 To 9 Step 1
            SkvFile.AdRow((fx(i) + Me.m_xkrd).ToString("0.##") + ";" + fUltMmaxVx(i).ToString("0.##") + ";" _
                                                                      + fUltMmaxMx(i).ToString("0.##") + ";")
        Next
        ' Carries the end position on to the next member, e.g. 10 plus fx(9)=6 gives 16.
        m_xkrd = fx(m_lAntalSnitt) + Me.m_xkrd
    End Sub

    ''' <summary>
    ''' Call before SectionForcesToSKV so the title and header rows come first.
    ''' </summary>
    Public Sub InitSKV(ByVal sz As String)
        SkvFile.AdRow(sz)
        SkvFile.AdRow("x krd;Vd;Md;")
    End Sub

    Public Sub WriteToFileSKV()
        SkvFile.WriteFile()
    End Sub

End Class
