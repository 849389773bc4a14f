''' <summary>
''' Describes a section given directly by its elastic modulus, area and second moment Iy, each held
''' in a clsFlyttal whose limits and format the constructor sets. The three values are read from and
''' written to cyraDex.InputParam in the row selected by m_Id. Data2For scales the modulus by 1e6
''' and saves Iy and area into material number m_Id + 1 through clsMaterial.DataAccess. Modifierad
''' reports a change if any of the three values reports one.
''' </summary>
Public Class clsTvarsnittIyArea
    Public Emodul As New clsFlyttal
    Public Area As New clsFlyttal
    Public Iy As New clsFlyttal
    Private Sub Class_Initialize_Renamed()
        Emodul.MinTal = 0#
        Emodul.MaxTal = 9999.9
        Emodul.FormatTal = "###0.0"
        Emodul.num = 20.0!
        Iy.MinTal = 0#
        Iy.MaxTal = 1.0E+20
        Iy.num = 0.02!
        Iy.FormatTal = "####0.0"
        Iy.base = 8
        Iy.Precision = 3
        Area.MinTal = 0#
        Area.MaxTal = 1.0E+20
        Area.num = 0.2!
        Area.FormatTal = "####0.0"
        Area.base = 4
        Area.Precision = 3
        m_Id = 0
        Modifierad()
    End Sub
    Sub New()
        Class_Initialize_Renamed()
    End Sub
    Private m_Id As Int16
    Public Property Id As Int16
        Get
            Return m_Id
        End Get
        Set(value As Int16)
            m_Id = value
        End Set
    End Property
#Region "IndataParam"
    Public Sub GetIndataParam()
        Emodul.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_emodul, m_Id)
        Area.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_area, m_Id)
        ' Iy is kept under the eTvarsnitt_rad_Ix key; SetIndataParam writes it back under the same
        ' key.
        Iy.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Ix, m_Id)
        Modifierad()
    End Sub
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_emodul, Emodul.num, m_Id)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_area, Area.num, m_Id)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Ix, Iy.num, m_Id)
    End Sub
    Function Modifierad() As Boolean
        ' Or evaluates every operand, so all three values are asked even when the first reports a
        ' change.
        Modifierad = Emodul.Modifierad() Or Iy.Modifierad() Or Area.Modifierad()
    End Function
    Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function
#End Region
#Region "In and out"
    Public Sub Data2For()
        Dim Emod As Single
        ' The modulus is scaled by 1e6, so the default 20 is passed as 2.0E+7.
        Emod = Emodul.num * 1000000.0!
        ' Slots 1 and 2 carry Iy and area; slot 0 and slots 3 to 8 stay zero, the same 1-based
        ' layout that clsTvarsnittMatt.GetMatt fills.
        Dim MatPar As Single() = New Single(0 To 8) {}
        MatPar(1) = Iy.num
        MatPar(2) = Area.num
        clsMaterial.DataAccess(m_Id + 1, Nothing, enumMaterialType.eIyArea, Emod, 0, MatPar, "SAVE")
    End Sub
#End Region
End Class
