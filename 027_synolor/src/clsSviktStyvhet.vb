''' <summary>
''' Holds a fixed table of 25 labelled Styvhet values for the user to pick from, plus the chosen
''' Styvhet and a yes/no setting as editable input fields. The constructor sets the field limits and
''' defaults and fills the table. Item builds the display text for a row, and SetStyvhet copies that
''' row's value into Styvhet, which u later reads. SetIndataParam and GetIndataParam move both
''' fields to and from the shared input-parameter store.
''' </summary>
Public Class clsSviktStyvhet

    Private Structure typeSviktStyvheter
        Dim Beteckning As String
        Dim Styvhet As Single
    End Structure

    ''' <summary>
    ''' 31 slots, of which the constructor fills indices 0 to 24; m_Antal counts the filled ones and
    ''' is the next free index.
    ''' </summary>
    Private Lista(30) As typeSviktStyvheter
    Private m_Antal As Integer
    Public Styvhet As New clsFlyttal
    Public SamvMedSpanskiva As New clsCheckJN


    ''' <summary>
    ''' Styvhet accepts 0 to 99.99, is shown with two decimals and starts at 2.66, which matches no
    ''' table row.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Styvhet.MinTal = 0
        Styvhet.MaxTal = 99.99
        Styvhet.FormatTal = "##0.00"
        Styvhet.num = 2.66
        SamvMedSpanskiva.Value = False
        m_Antal = 0

        ' Each row is written at index m_Antal and the count is then raised, so row order here is
        ' the order Item and SetStyvhet index by.
        Lista(m_Antal).Beteckning = "Glespanel 22x70 c/c 0,4 m"
        Lista(m_Antal).Styvhet = 1.2
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 22x95 c/c 0,4 m"
        Lista(m_Antal).Styvhet = 1.7
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 28x70 c/c 0,4 m"
        Lista(m_Antal).Styvhet = 2.6
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 28x95 c/c 0,4 m"
        Lista(m_Antal).Styvhet = 3.5
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 34x70 c/c 0,4 m"
        Lista(m_Antal).Styvhet = 4.6
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 34x95 c/c 0,4 m"
        Lista(m_Antal).Styvhet = 6.2
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 45x70 c/c 0,4 m"
        Lista(m_Antal).Styvhet = 10.6
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 45x95 c/c 0,4 m"
        Lista(m_Antal).Styvhet = 14.4
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 34x70 c/c 0,6 m"
        Lista(m_Antal).Styvhet = 3.1
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 34x95 c/c 0,6 m"
        Lista(m_Antal).Styvhet = 4.1
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 45x70 c/c 0,6 m"
        Lista(m_Antal).Styvhet = 7.1
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 45x95 c/c 0,6 m"
        Lista(m_Antal).Styvhet = 9.6
        m_Antal += 1
        Lista(m_Antal).Beteckning = "22 mm spånskiva"
        Lista(m_Antal).Styvhet = 2.7
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 22x70 c/c 0,4 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 3.9
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 22x95 c/c 0,4 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 4.3
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 28x70 c/c 0,4 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 5.2
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 28x95 c/c 0,4 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 6.1
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 34x70 c/c 0,4 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 7.2
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 34x95 c/c 0,4 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 8.9
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 45x70 c/c 0,4 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 13.3
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 45x95 c/c 0,4 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 17.1
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 34x70 c/c 0,6 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 5.7
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 34x95 c/c 0,6 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 6.8
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 45x70 c/c 0,6 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 9.7
        m_Antal += 1
        Lista(m_Antal).Beteckning = "Glespanel 45x95 c/c 0,6 m + 22 mm spånskiva"
        Lista(m_Antal).Styvhet = 12.3
        m_Antal += 1


    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Public ReadOnly Property Antal() As Integer
        Get
            Antal = m_Antal
        End Get
    End Property

    ''' <summary>
    ''' Valid indices are 0 to Antal - 1; the value is formatted with one decimal, so row 0 shows
    ''' its label followed by 1.2 and the unit.
    ''' </summary>
    Public Function Item(ByVal i As Short) As String
        Item = Lista(i).Beteckning & " " & Lista(i).Styvhet.ToString("0.0") & " kNm²/m"
    End Function

    ''' <summary>
    ''' Overwrites whatever Styvhet value was typed in, with the same index range as Item.
    ''' </summary>
    Public Sub SetStyvhet(ByVal i As Short)
        Styvhet.num = Lista(i).Styvhet
    End Sub

    Public Sub SetIndataParam()
        ' GetIndataParam reads these same two ids, so a Set followed by a Get restores both
        ' fields.
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Tra_rad_SamvMedSpanskiva, SamvMedSpanskiva.ValueJN, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_Tra_rad_StyvhetVinkelrat, Styvhet.num, 0, 0)
    End Sub

    Public Sub GetIndataParam()
        SamvMedSpanskiva.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Tra_rad_SamvMedSpanskiva, 0, 0)
        Styvhet.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_Tra_rad_StyvhetVinkelrat, 0, 0)
    End Sub


    Public Function Modifierad() As Boolean
        ' Or evaluates both fields and returns True if either one has changed.
        Modifierad = SamvMedSpanskiva.Modifierad Or Styvhet.Modifierad
    End Function

    ''' <summary>
    ''' Returns the largest value over all spans in FaltLengder, and 0 when the list is empty.
    ''' </summary>
    Public Function u(ByVal E0mean As Single, ByVal Iyl As Single, ByRef FaltLengder As List(Of Single), ByVal s As Single) As Single
        Dim A As Single
        Dim B As Single
        Dim Alpha As Single
        Dim L As Single
        Dim slutlig_u As Single
        Dim delta_u As Single

        B = E0mean * Iyl
        A = Styvhet.num

        slutlig_u = 0
        For Each L In FaltLengder
            ' Alpha grows with the fourth power of s/L; for example B/A = 2 and s/L = 0.5 give
            ' Alpha = 0.125.
            Alpha = B / A * (s / L) ^ 4
            If Alpha < 0.3 Then
                ' For Alpha = 0.125 this gives -0.0734 + 0.03625 + 0.4, about 0.363.
                delta_u = -4.7 * Alpha ^ 2 + 0.29 * Alpha + 0.4
            Else
                ' Rises from 0.86 at Alpha = 0.3 and is capped at 1 from Alpha = 1 upward, for
                ' example 0.9 at Alpha = 0.5.
                delta_u = Math.Min(0.8 + 0.2 * Alpha, 1)
            End If
            ' Each span's result is L³ / (48·E0mean·Iyl) scaled by delta_u, and only the largest
            ' is kept.
            slutlig_u = Math.Max(slutlig_u, delta_u * L ^ 3 / (Iyl * E0mean * 48))
        Next L
        u = slutlig_u
    End Function

End Class
