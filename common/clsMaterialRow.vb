''' <summary>
''' One section row of clsMaterial: its type, E and G modulus (kN/m²) and its data TvrBuf, for a
''' section given by dimensions h, bw, bfök, tök, tsök, bfuk, tuk, tsuk in TvrBuf(1..8) (m), else
''' Iy in TvrBuf(1) and the area in TvrBuf(2). CalcIyArea works out IY (m4) and Area (m²).
''' </summary>
Public Class clsMaterialRow
    ''' <summary>The most strips a section is divided into when Iy and the area are summed.</summary>
    Public Const MaxNdz As Integer = 200

    Public Desc As String
    Public typ As enumMaterialType
    Public Emodul As Single
    Public Gmodul As Single
    Public TvrBuf() As Single
    Public IY As Single
    Public Area As Single

    Public Sub New(ByVal TYP As enumMaterialType, ByVal Desc As String, ByVal EM As Single, ByVal GM As Single, ByVal TVRBUF() As Single)
        Me.typ = TYP
        Me.Desc = Desc
        Emodul = EM
        Gmodul = GM
        ' A copy, so the caller's array can be reused for the next row.
        Me.TvrBuf = If(TVRBUF Is Nothing, New Single(8) {}, CType(TVRBUF.Clone(), Single()))
        If Me.TvrBuf.Length < 9 Then ReDim Preserve Me.TvrBuf(8)
    End Sub

    ''' <summary>A section given by its dimensions (types 1 to 10 of enumMaterialType).</summary>
    Public ReadOnly Property Matt() As Boolean
        Get
            Return typ >= enumMaterialType.eRegtangulart And typ <= enumMaterialType.eI_tvarsnitt_delta
        End Get
    End Property
    ''' <summary>Iy and the area are worked out from the dimensions.</summary>
    Public ReadOnly Property IA() As Boolean
        Get
            Return Matt
        End Get
    End Property
    Public ReadOnly Property Tra() As Boolean
        Get
            Return typ = enumMaterialType.eTraProfil
        End Get
    End Property
    Public ReadOnly Property IyArea() As Boolean
        Get
            Return typ = enumMaterialType.eIyArea
        End Get
    End Property
    Public ReadOnly Property StalProfil() As Boolean
        Get
            Return typ = enumMaterialType.eStalProfil
        End Get
    End Property

    Public ReadOnly Property h() As Single
        Get
            Return TvrBuf(1)
        End Get
    End Property
    Public ReadOnly Property bw() As Single
        Get
            Return TvrBuf(2)
        End Get
    End Property
    Public ReadOnly Property bfok() As Single
        Get
            Return TvrBuf(3)
        End Get
    End Property
    Public ReadOnly Property tok() As Single
        Get
            Return TvrBuf(4)
        End Get
    End Property
    Public ReadOnly Property tsok() As Single
        Get
            Return TvrBuf(5)
        End Get
    End Property
    Public ReadOnly Property bfuk() As Single
        Get
            Return TvrBuf(6)
        End Get
    End Property
    Public ReadOnly Property tuk() As Single
        Get
            Return TvrBuf(7)
        End Get
    End Property
    Public ReadOnly Property tsuk() As Single
        Get
            Return TvrBuf(8)
        End Get
    End Property

    ''' <summary>
    ''' IY and Area: a dimensioned section summed over horizontal strips (clsMaterial.MakeBz and
    ''' IATVR), a timber section as the rectangle h·bw, else as given in TvrBuf(1) and TvrBuf(2).
    ''' </summary>
    Public Sub CalcIyArea()
        If Matt Then
            Dim MATT(8) As Single
            Array.Copy(TvrBuf, MATT, 9)
            Dim NDZ As Integer
            Dim DZ, ZTP As Single
            Dim BZ(MaxNdz + 1) As Single
            If MATT(1) <= 0 Then
                IY = 0
                Area = 0
                Exit Sub
            End If
            clsMaterial.MakeBz(typ, MATT, NDZ, BZ, DZ)
            clsMaterial.IATVR(BZ, DZ, NDZ, IY, Area, ZTP)
        ElseIf Tra Then
            Area = h * bw
            IY = bw * h ^ 3 / 12
        Else
            IY = TvrBuf(1)
            Area = TvrBuf(2)
        End If
    End Sub
End Class
