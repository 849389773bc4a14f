''' <summary>
''' One load on one or more bars: load type, force type (point force, point moment, uniform or
''' trapezoidal), direction, the values at the start (Vanster) and at the end (Hoger), the start
''' from node j (Start) and the loaded length (Utbredning), in kN, kNm, kN/m and m. StangList holds
''' the zero-based bar indices the load is put on.
''' </summary>
Public Class clsForce_bas
    ''' <summary>Length of the bar a new load is made for; new loads are spread over it.</summary>
    Public Shared BalkLengd As Single = 1
    ''' <summary>True when a load acts only on the bars of its StangList.</summary>
    Public Shared UseStangPek As Boolean = False

    Public Enum enumForceType
        Punktkraft = 0
        Punktmoment
        Jamtutbredd
        Trapets
    End Enum
    ''' <summary>The order matches Riktn and the letters "EZV" that clsFrame.TRNLST reads.</summary>
    Public Enum enumRiktn
        eGravitation = 0
        eZ_riktning
        eVinkelratRiktn
    End Enum

    Public Typer As New clsAlternativLista(New String() {"Punktkraft", "Punktmoment", "Jämnt utbredd", "Trapetslast"}, 0)
    Public LoadType As New clsLoadType
    Public Riktn As New clsAlternativLista(New String() {"Gravitation", "Z-riktning", "Vinkelrät stång"}, 0)
    Public Placering As New clsAlternativ
    Public Vanster As New clsFlyttal(-9999.9, 9999.9, "###0.00")
    Public Hoger As New clsFlyttal(-9999.9, 9999.9, "###0.00")
    Public Start As New clsFlyttal(0, 999.9, "##0.00", 0)
    Public Utbredning As New clsFlyttal(0, 999.9, "##0.00")
    Public id As Integer
    Public StangList As New List(Of Integer)

    Private Const m_Riktning As String = "EZV"
    Private m_Modifierad As Boolean

    Public Sub New()
        Utbredning.num = BalkLengd
        Modifierad()
    End Sub

    Public Property Typ() As enumForceType
        Get
            Return Typer.Index
        End Get
        Set(ByVal Value As enumForceType)
            Typer.Index = Value
        End Set
    End Property
    Public ReadOnly Property Typ_base_1() As Integer
        Get
            Return Typer.Index + 1
        End Get
    End Property
    ''' <summary>The direction as the letter clsFrame.TRNLST reads: E gravity, Z, V perpendicular.</summary>
    Public Property Riktning() As String
        Get
            Return m_Riktning(Riktn.Index)
        End Get
        Set(ByVal Value As String)
            Riktn.Index = m_Riktning.IndexOf(Value)
        End Set
    End Property

    Public ReadOnly Property Text() As String
        Get
            Select Case Typ
                Case enumForceType.Punktkraft
                    Return LoadType.Text & " " & Vanster.txt & " kN"
                Case enumForceType.Punktmoment
                    Return LoadType.Text & " " & Vanster.txt & " kNm"
                Case enumForceType.Jamtutbredd
                    Return LoadType.Text & " " & Vanster.txt & " kN/m"
                Case Else
                    Return LoadType.Text & " " & Vanster.txt & "-" & Hoger.txt & " kN/m"
            End Select
        End Get
    End Property

    Public Sub AddStang(ByVal iStang As Integer)
        If iStang >= 0 And Not StangList.Contains(iStang) Then
            StangList.Add(iStang)
            m_Modifierad = True
        End If
    End Sub
    Public Sub AddStangRange(ByVal Stanger As IEnumerable(Of Integer))
        For Each iStang As Integer In Stanger
            AddStang(iStang)
        Next
    End Sub
    Public Sub RemoveStang(ByVal iStang As Integer)
        If StangList.Remove(iStang) Then m_Modifierad = True
    End Sub

    ''' <summary>Read-and-reset of every field's flag (Or, so each is reset).</summary>
    Public Function Modifierad() As Boolean
        Modifierad = Typer.Modifierad Or LoadType.Modifierad Or Riktn.Modifierad Or Vanster.Modifierad Or
            Hoger.Modifierad Or Start.Modifierad Or Utbredning.Modifierad Or m_Modifierad
        m_Modifierad = False
    End Function
End Class

''' <summary>
''' The bar loads of the program, shared by every force file, and the load cases (Hled) that
''' GenForceHled gives each load row and bar.
''' </summary>
Public Class clsForceFile_bas
    Public Shared List As New List(Of clsForce)
    Public Shared ForceHled As New List(Of ForceListGen)
End Class
