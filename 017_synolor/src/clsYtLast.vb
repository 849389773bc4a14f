''' <summary>
''' Describes one area load over a block of grid lines, from Radx1 to Radx2 and from Rady1 to Rady2,
''' with three load values. Modifierad reports a change in any of the seven fields. SetLimits ties
''' the line ranges to the current grid size.
''' </summary>
Public Class clsYtLast
    Public Radx1 As New clsHelTal(1, 99, 0)
    Public Rady1 As New clsHelTal(1, 99, 0)
    Public Radx2 As New clsHelTal(1, 99, 0)
    Public Rady2 As New clsHelTal(1, 99, 0)
    Public Gk As New clsFlyttal(0, 999, "##0.00", 7)
    Public Qkb As New clsFlyttal(0, 999, "##0.00", 1)
    Public Qkf As New clsFlyttal(0, 999, "##0.00", 2)

    '******************************************************************************
    '******************************************************************************
    ReadOnly Property Beskrivning As String
        Get
            Return "Egv=" & Gk.txt & " Bunden=" & Qkb.txt & " Fri=" & Qkf.txt
        End Get
    End Property

    '******************************************************************************
    '******************************************************************************
    Function Modifierad() As Boolean
        Modifierad = Radx1.Modifierad() Or Rady1.Modifierad() Or Radx2.Modifierad() Or Rady2.Modifierad() Or
          Gk.Modifierad() Or Qkb.Modifierad() Or Qkf.Modifierad()
    End Function

    '******************************************************************************
    '******************************************************************************
    Sub SetLimits(ByVal Antalx As Int16, ByVal Antaly As Int16)
        ' Start lines stop one below the count and end lines at the count. With Antalx 5, for
        ' example, Radx1 may reach 4 and Radx2 may reach 5.
        Radx1.MaxTal = Antalx - 1
        Radx2.MaxTal = Antalx
        Rady1.MaxTal = Antaly - 1
        Rady2.MaxTal = Antaly

    End Sub

End Class
