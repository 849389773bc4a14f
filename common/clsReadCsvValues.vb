''' <summary>
''' Läser värden ur rader i en semikolonseparerad fil. Kolumnerna som efterfrågas ges ett nummer
''' (Col) och ett namn (ColName); Init läser rubrikraden och tar reda på var varje namn står,
''' ValuesFormCsvString delar upp en datarad och GetColValue ger värdet i den efterfrågade kolumnen.
''' </summary>
Public Class clsReadCsvValues
    Private m_ColName() As String ' Kolumnens namn i rubrikraden, per efterfrågad kolumn
    Private m_ColPos() As Integer ' Kolumnens plats i raden, -1 om namnet inte finns i rubriken
    Private m_Col As Integer
    Private m_Values() As String

    Public Sub New()
        Cols = 0
    End Sub

    ''' <summary>Antalet efterfrågade kolumner.</summary>
    Public WriteOnly Property Cols() As Integer
        Set(ByVal value As Integer)
            ReDim m_ColName(value)
            ReDim m_ColPos(value)
        End Set
    End Property

    ''' <summary>Kolumnen som ColName avser.</summary>
    Public WriteOnly Property Col() As Integer
        Set(ByVal value As Integer)
            If value > UBound(m_ColName) Then
                ReDim Preserve m_ColName(value)
                ReDim Preserve m_ColPos(value)
            End If
            m_Col = value
        End Set
    End Property

    Public WriteOnly Property ColName() As String
        Set(ByVal value As String)
            m_ColName(m_Col) = value
        End Set
    End Property

    ''' <summary>Läser rubrikraden: varje efterfrågat namn får sin plats i raden.</summary>
    Public Sub Init(ByVal szRubrik As String)
        Dim Rubrik() As String = Split(szRubrik, ";")
        Dim i As Integer, j As Integer
        For i = 0 To UBound(m_ColName)
            m_ColPos(i) = -1
            For j = 0 To UBound(Rubrik)
                If m_ColName(i) <> Nothing AndAlso StrComp(Trim(Rubrik(j)), m_ColName(i), CompareMethod.Text) = 0 Then
                    m_ColPos(i) = j
                    Exit For
                End If
            Next j
        Next i
    End Sub

    Public Sub ValuesFormCsvString(ByVal szRad As String)
        m_Values = Split(szRad, ";")
    End Sub

    ''' <summary>Värdet i kolumnen iCol på den senaste raden, "" om kolumnen saknas.</summary>
    Public Function GetColValue(ByVal iCol As Integer) As String
        Dim iPos As Integer = m_ColPos(iCol)
        If iPos < 0 Or m_Values Is Nothing Then Return ""
        If iPos > UBound(m_Values) Then Return ""
        Return Trim(m_Values(iPos))
    End Function
End Class
