''' <summary>
''' Holds one frame node: its X and Z coordinates, three spring values and its support directions.
''' The support directions are kept twice, as three private flags and as a selection in the UpplTyp
''' list. Each flag setter and the szUpplag setter call Update, which rebuilds the letters in X, Z,
''' Y order and selects the matching UpplTyp entry, so the flags and the list stay in step. szUpplag
''' and szFjader give the letter forms that clsKnutFile writes to the input parameters, and
''' Modifierad reports a change in any member value.
''' </summary>
Public Class clsKnut

    private enum enumKnut As Integer
        exkrd
        ezkrd
        eUpplag
    End Enum

    Public xKrd As New clsFlyttal(-1.0E+07, 10000000.0, "###.00", 0)
    Public zKrd As New clsFlyttal(-1.0E+07, 10000000.0, "###.00", 0)
    Public FjaderX As New clsFlyttal
    Public FjaderY As New clsFlyttal
    Public FjaderZ As New clsFlyttal
    ''' <summary>
    ''' The entries are the empty case plus all seven combinations of X, Z and Y, each written in X,
    ''' Z, Y order, which is the same order Update builds, so any string Update produces has a
    ''' matching entry.
    ''' </summary>
    Public UpplTyp As New clsAlternativLista(New String() {"", "X", "Z", "Y", "XZ", "XY", "ZY", "XZY"}, 0)        'Upplagstyp/knutst枲rningar
    Public ID As Integer

    Private Const MaxAntalUpplTyper As Short = 8
    Private m_bUpplX As Boolean         'Frihet i X- led
    Private m_bUpplY As Boolean         'Frihet i Y-led
    Private m_bUpplZ As Boolean         'Frihet i Z-led
    Private m_szUpplTyp As String       'Upplagstyper som textstr鬾g, t.ex.: XZY,XY,XZ
    Private fx As Single               'Fj鋜dring av uppl. i X-led
    Private fz As Single               'Fj鋜dring av uppl. i Z-led

    ''' <summary>
    ''' Springs start at zero, so Fjader and szFjader report no springs until a value above zero is
    ''' set.
    ''' </summary>
    Public Sub New()
        FjaderX.MinTal = 0.0#
        FjaderX.MaxTal = 9999999.9#
        FjaderX.base = -3
        FjaderX.num = 0
        FjaderX.FormatTal = "###.00"
        FjaderZ.MinTal = 0.0#
        FjaderZ.MaxTal = 9999999.9#
        FjaderZ.base = -3
        FjaderZ.num = 0
        FjaderZ.FormatTal = "###.00"
        FjaderY.MinTal = 0.0#
        FjaderY.MaxTal = 9999999.9#
        FjaderY.base = -3
        FjaderY.num = 0
        FjaderY.FormatTal = "###.00"
    End Sub

    Public ReadOnly Property ID_base_1() As Integer
        Get
            Return ID + 1
        End Get
    End Property

    Public Function Fjader() As Boolean
        Return (FjaderX.num > 0) Or (FjaderZ.num > 0) Or (FjaderY.num > 0)
    End Function
    '
    ' Property for only testing if knot has support
    '
    Public Property Upplag() As Boolean
        Get
            Return (m_bUpplX Or m_bUpplY Or m_bUpplZ)
        End Get
        Set(Value As Boolean)
            ' Setting True gives Z-only support (index 2 is "Z"), and False clears all three
            ' flags; the list index is set directly rather than through Update.
            m_bUpplX = False
            m_bUpplY = False
            If Value Then
                m_bUpplZ = True
                UpplTyp.Index = 2
            Else
                m_bUpplZ = False
                UpplTyp.Index = 0
            End If
        End Set
    End Property

    Public Property OmUpplX() As Boolean        'Frihet i X- led
        Get
            Return m_bUpplX
        End Get
        Set(Value As Boolean)
            m_bUpplX = Value
            Update()
        End Set
    End Property

    Public Property OmUpplY() As Boolean        'Frihet i Y-led
        Get
            Return m_bUpplY
        End Get
        Set(Value As Boolean)
            m_bUpplY = Value
            Update()
        End Set
    End Property

    Public Property OmUpplZ() As Boolean        'Frihet i Z-led
        Get
            Return m_bUpplZ
        End Get
        Set(Value As Boolean)
            m_bUpplZ = Value
            Update()
        End Set
    End Property

    Public Property szUpplag() As String
        Get
            Dim Upplag As String

            If m_bUpplX Then Upplag += "X"
            If m_bUpplZ Then Upplag += "Z"
            If m_bUpplY Then Upplag += "Y"

            ' When no flag is set, Upplag is never assigned, so the property returns Nothing.
            szUpplag = Upplag
        End Get
        Set(Value As String)
            ' Matching ignores case, order and other characters, e.g. "zx" sets X and Z, and
            ' Update then stores "XZ".
            m_bUpplX = (InStr(1, Value, "X", vbTextCompare) <> 0)
            m_bUpplY = (InStr(1, Value, "Y", vbTextCompare) <> 0)
            m_bUpplZ = (InStr(1, Value, "Z", vbTextCompare) <> 0)
            Update()
        End Set
    End Property

    Private Sub Update()

        Dim Upplag As String
        If m_bUpplX Then Upplag = "X"
        If m_bUpplZ Then Upplag += "Z"
        If m_bUpplY Then Upplag += "Y"

        ' Upplag stays Nothing when no flag is set, which compares equal to vbNullString, so the
        ' empty entry is selected by index.
        If Upplag = vbNullString Then
            UpplTyp.Index = 0
        Else
            UpplTyp.text = Upplag
        End If

    End Sub

    Public ReadOnly Property szFjader() As String
        Get
            Dim Fjader As String
            If FjaderX.num > 0.0# Then
                Fjader += "X"
            End If
            If FjaderZ.num > 0.0# Then
                Fjader += "Z"
            End If
            If FjaderY.num > 0.0# Then
                Fjader += "Y"
            End If
            szFjader = Fjader
        End Get
    End Property

    Public Function Modifierad() As Boolean
        ' Or evaluates every operand, so each member's Modifierad runs on every call, even after
        ' an earlier one has returned True.
        Return xKrd.Modifierad() Or zKrd.Modifierad() Or UpplTyp.Modifierad() _
           Or FjaderX.Modifierad() Or FjaderY.Modifierad() Or FjaderZ.Modifierad()
    End Function

End Class
