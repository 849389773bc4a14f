''' <summary>
''' The steel profile database caestaldb.dat beside the exe (read for clsSteelProfileList, which
''' reads the names from caestaldb.idx). Plain text, one record per line ended by CR LF, in the
''' order of the index (record number = line number from 1), fields separated by ";" with a
''' decimal point:
''' name; h; b; tw; tf; r [mm]; A [mm²]; Iy [10^6 mm4]; Wel,y [10^3 mm3]; Wpl,y [10^3 mm3];
''' Iz [10^6 mm4]; Wel,z [10^3 mm3]; Wpl,z [10^3 mm3]; It [10^3 mm4]; Iw [10^9 mm6];
''' Av,z [mm²]; G [kg/m]; Am [m²/m] (surface per metre).
''' </summary>
Public Class clsSteelProfileDb
    Private Shared m_Rader As New List(Of String)

    ''' <summary>Reads the database; returns the number of records, -1 when the file is missing.</summary>
    Public Shared Function ProfilDbOpen(ByVal sPath As String) As Integer
        m_Rader.Clear()
        If Not IO.File.Exists(sPath) Then Return -1
        For Each sRad As String In IO.File.ReadAllLines(sPath)
            If sRad.Trim <> "" Then m_Rader.Add(sRad)
        Next
        Return m_Rader.Count
    End Function

    ''' <summary>The fields of record recNr (from 1); Nothing when there is no such record.</summary>
    Public Shared Function ProfilDbRead(ByVal recNr As Integer) As String()
        If recNr < 1 Or recNr > m_Rader.Count Then Return Nothing
        Return m_Rader(recNr - 1).Split(";"c)
    End Function
End Class

''' <summary>
''' A rolled steel profile (I and H sections) from the profile database: its name (Desc, e.g.
''' "HEA 200"), family (Typ, "HEA"), record number and the section data of its record. Lengths in
''' mm, section constants in mm units.
''' </summary>
Public Class clsSteelProfile
    Public Desc As String
    Public RecNr As Integer
    Public id As Integer
    Public Antal As New clsHelTal(0, 99, 1)

    Private m_Rot90 As Boolean
    Private m_Modifierad As Boolean
    Private m_bInitialized As Boolean

    Public h, b, tw, tf, r As Single
    Public Area_mm2 As Single
    Public Iy_mm4, Wely_mm3, Wply_mm3 As Single
    Public Iz_mm4, Welz_mm3, Wplz_mm3 As Single
    Public It_mm4, Iw_mm6, Avz_mm2 As Single
    Public Vikt_kgm As Single
    ''' <summary>Surface per metre (m²/m), the fire-exposed perimeter.</summary>
    Public F_m2m As Single

    Public Sub New()
    End Sub

    ''' <summary>The family before the blank: "HEA" for "HEA 200".</summary>
    Public ReadOnly Property Typ As String
        Get
            If Desc Is Nothing Then Return ""
            Dim i As Integer = Desc.IndexOf(" "c)
            If i < 0 Then Return Desc
            Return Desc.Substring(0, i)
        End Get
    End Property

    ''' <summary>The profile turned 90 degrees (web horizontal) in the drawing.</summary>
    Public Property Rot90 As Boolean
        Get
            Return m_Rot90
        End Get
        Set(value As Boolean)
            If value <> m_Rot90 Then m_Modifierad = True
            m_Rot90 = value
        End Set
    End Property

    Public ReadOnly Property IsInitialized As Boolean
        Get
            Return m_bInitialized
        End Get
    End Property

    ''' <summary>Section factor Am/V (1/m): surface per metre over area.</summary>
    Public ReadOnly Property AmV As Single
        Get
            If Area_mm2 <= 0 Then Return 0
            Return F_m2m / (Area_mm2 * 0.000001F)
        End Get
    End Property

    ''' <summary>Reads the profile's record (RecNr) from caestaldb.dat.</summary>
    Public Sub Initialize()
        Dim f() As String = clsSteelProfileDb.ProfilDbRead(RecNr)
        If f Is Nothing OrElse f.Length < 18 Then Exit Sub
        Dim v(17) As Single
        For i As Integer = 1 To 17
            v(i) = CSng(Val(f(i)))
        Next
        h = v(1) : b = v(2) : tw = v(3) : tf = v(4) : r = v(5)
        Area_mm2 = v(6)
        Iy_mm4 = v(7) * 1000000.0F : Wely_mm3 = v(8) * 1000.0F : Wply_mm3 = v(9) * 1000.0F
        Iz_mm4 = v(10) * 1000000.0F : Welz_mm3 = v(11) * 1000.0F : Wplz_mm3 = v(12) * 1000.0F
        It_mm4 = v(13) * 1000.0F : Iw_mm6 = v(14) * 1.0E+9F : Avz_mm2 = v(15)
        Vikt_kgm = v(16) : F_m2m = v(17)
        m_bInitialized = True
    End Sub

    Public Function Modifierad() As Boolean
        Modifierad = m_Modifierad Or Antal.Modifierad()
        m_Modifierad = False
    End Function

    ''' <summary>
    ''' Saves the profile as section row nr of clsMaterial (steel profile: E and G in kN/m², Iy in
    ''' m4 and the area in m²).
    ''' </summary>
    Public Sub Data2For(ByVal nr As Integer)
        Dim MatPar(0 To 8) As Single
        MatPar(1) = Iy_mm4 * 1.0E-12F
        MatPar(2) = Area_mm2 * 0.000001F
        clsMaterial.DataAccess(nr, Desc, enumMaterialType.eStalProfil, 210000000.0F, 81000000.0F, MatPar, "SAVE")
        Modifierad()
    End Sub

    ''' <summary>
    ''' Draws the section, scaled to the window xwindow by zwindow: the outline with its root
    ''' radii, the measures h and b, and the name above.
    ''' </summary>
    Public Sub Graphics(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        If h <= 0 Or b <= 0 Then Exit Sub
        Dim x As New List(Of Single), z As New List(Of Single)
        ' The outline clockwise from the top left corner, in mm from the centre.
        Dim bh As Single = b / 2, hh As Single = h / 2, twh As Single = tw / 2
        Dim pkt As New List(Of PointF) From {New PointF(-bh, -hh), New PointF(bh, -hh), New PointF(bh, -hh + tf)}
        Hornradie(pkt, twh + r, -hh + tf + r, 90, 180)
        Hornradie(pkt, twh + r, hh - tf - r, 180, 270)
        pkt.AddRange({New PointF(bh, hh - tf), New PointF(bh, hh), New PointF(-bh, hh), New PointF(-bh, hh - tf)})
        Hornradie(pkt, -twh - r, hh - tf - r, 270, 360)
        Hornradie(pkt, -twh - r, -hh + tf + r, 0, 90)
        pkt.Add(New PointF(-bh, -hh + tf))
        For Each p As PointF In pkt
            If Rot90 Then
                x.Add(p.Y) : z.Add(-p.X)
            Else
                x.Add(p.X) : z.Add(p.Y)
            End If
        Next
        Dim dx As Single = If(Rot90, h, b), dz As Single = If(Rot90, b, h)
        Dim scale As Single = Math.Min(xwindow * 0.6F / dx, zwindow * 0.6F / dz)
        Dim xc As Single = xwindow / 2.0F, zc As Single = zwindow / 2.0F

        Dim dob As New clsDrawObject(xc, zc)
        dob.FillColour = enumFarg.eLGrey
        dob.LineColour = enumFarg.eBlack
        dob.Geometri(1, scale, x, z)
        drawObjects.Add(dob)

        dob = New clsDrawObject(xc - dx / 2 * scale, zc + dz / 2 * scale)
        dob.MattLinjexy(scale, dx, 0, 2, True)
        drawObjects.Add(dob)
        dob = New clsDrawObject(xc - dx / 2 * scale, zc - dz / 2 * scale)
        dob.MattLinjexy(scale, 0, dz, 2, True)
        drawObjects.Add(dob)

        dob = New clsDrawObject(xc, zc - dz / 2 * scale - 30)
        dob.TextSize = 16
        dob.AlignHorizontalText = enumAlignHorizontalText.eCenter
        dob.AlignVerticalText = enumAlignVerticalText.eBottom
        dob.text = Desc
        drawObjects.Add(dob)
    End Sub

    ''' <summary>A root radius r round (xc, zc) from angle v1 to v2 (degrees, z downward).</summary>
    Private Sub Hornradie(ByVal pkt As List(Of PointF), ByVal xc As Single, ByVal zc As Single, ByVal v1 As Single, ByVal v2 As Single)
        For v As Single = v1 To v2 Step 15
            pkt.Add(New PointF(xc + r * CSng(Math.Cos(v * Math.PI / 180)), zc - r * CSng(Math.Sin(v * Math.PI / 180))))
        Next
    End Sub
End Class
