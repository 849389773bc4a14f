''' <summary>
''' Holds cross-section input data: clsPale keeps one item's id, keys, angle, coordinates, Lutning
''' and length as range-checked number fields; clsPalData keeps one cross-section row with moduli,
''' dimensions, lengths, ground type and bedding values; and clsPalDataFile keeps every clsPalData
''' row in one shared list. Each class builds its modified state by OR-ing its fields' Modifierad
''' flags. The file class also folds in its own flag and clears that flag when it is read. Rows are
''' written to and read from the global InputParam store one by one, followed by the row count. Each
''' row is numbered by its list position, and that number leads its description.
''' </summary>
Public Class clsPale
    Public Id As Integer
    Public Key As New clsHelTal(0, 99, 0)
    Public KeyTension As New clsHelTal(0, 99, 0)
    Public Alpha As New clsFlyttal
    Public xcrd As New clsFlyttal
    Public ycrd As New clsFlyttal
    Public zcrd As New clsFlyttal
    Public Lutning As New clsFlyttal
    Public Length As New clsFlyttal
    ''' <summary>
    ''' Fields created without arguments get their unit, range and display format here: Alpha 0..360
    ''' degrees, each coordinate -999.99..999.99 m, Length 0..999.99 m.
    ''' </summary>
    Public Sub New()
        Me.Alpha.Enhet = "Grader"
        Me.Alpha.MinTal = 0
        Me.Alpha.MaxTal = 360
        Me.Alpha.FormatTal = "##0.0"

        Me.xcrd.Enhet = "m"
        Me.xcrd.MinTal = -999.99
        Me.xcrd.MaxTal = 999.99
        Me.xcrd.FormatTal = "###0.00"

        Me.ycrd.Enhet = "m"
        Me.ycrd.MinTal = -999.99
        Me.ycrd.MaxTal = 999.99
        Me.ycrd.FormatTal = "###0.00"

        Me.zcrd.Enhet = "m"
        Me.zcrd.MinTal = -999.99
        Me.zcrd.MaxTal = 999.99
        Me.zcrd.FormatTal = "###0.00"

        ' Lutning gets a range and format but no Enhet, unlike the other fields.
        Me.Lutning.MinTal = 0
        Me.Lutning.MaxTal = 999.9
        Me.Lutning.FormatTal = "##0.0"

        Me.Length.Enhet = "m"
        Me.Length.MinTal = 0
        Me.Length.MaxTal = 999.99
        Me.Length.FormatTal = "##0.00"


        Me.Modifierad()
    End Sub
    ''' <summary>
    ''' Id is a plain Integer with no flag, so changing it alone never makes this return True.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return _
        Me.Key.Modifierad Or
        Me.Alpha.Modifierad Or
        Me.xcrd.Modifierad Or
        Me.ycrd.Modifierad Or
        Me.zcrd.Modifierad Or
        Me.Lutning.Modifierad Or
        Me.Length.Modifierad
    End Function
    ''' <summary>
    ''' Shared form for a bare length: it counts as defined only when strictly above 0.1, so 0 and
    ''' 0.1 both give False and 0.15 gives True. The ByRef parameter is only read.
    ''' </summary>
    Public Shared Function IsLengdDefined(ByRef lengd As Single) As Boolean
        Const gLIMIT_LENGD As Double = 0.1

        Return (lengd > gLIMIT_LENGD)
    End Function
    ''' <summary>
    ''' Applies the same 0.1 threshold to this object's Length. Length starts at its minimum of 0,
    ''' which gives False.
    ''' </summary>
    Public Function IsLengdDefined() As Boolean
        Const gLIMIT_LENGD As Double = 0.1

        Return (Me.Length.num > gLIMIT_LENGD)
    End Function


End Class
''' <summary>
''' One cross-section row. The numeric fields are clsFlyttal values built with min, max, format and
''' default, in the units noted beside them. Nr is the row's position in clsPalDataFile.List.
''' </summary>
Public Class clsPalData
    Public Typ As New clsAlternativ
    Public Insp As New clsCheckJN
    Public Em As New clsFlyttal(1, 999.9, FormatTal:="##0.0", iDefault:=34)   ' [GPa]
    Public Gm As New clsFlyttal(0.1, 999.9, FormatTal:="##0.0", iDefault:=13.6)   ' [GPa]
    Public BX As New clsFlyttal(0.05, 99.9999, FormatTal:="#####0", iDefault:=0.27) ' [m]
    Public BY As New clsFlyttal(0.05, 99.9999, FormatTal:="#####0", iDefault:=0.27) ' [m]
    Public Area As New clsFlyttal(0, 1000 * 1000 * 1000 * 1000#, FormatTal:="####0.0") ' (mm2)
    Public Ix As New clsFlyttal
    Public Kv As New clsFlyttal
    Public lengd As New clsFlyttal(1, 999.99, FormatTal:="##0.00", iDefault:=10)  ' [m]
    Public LFri As New clsFlyttal(0, 999.99, FormatTal:="##0.00", iDefault:=0)  ' [m]
    Public kd As New clsFlyttal(0, 9999.9, FormatTal:="##0.0")  ' [GPa/m/m3]
    Public nh As New clsFlyttal(0, 999.9, FormatTal:="##0.0")  ' [GPa/m/m3]
    Public GrTyp As New clsAlternativ
    ''' <summary>
    ''' Only SetDesc writes this cached label, so it can fall behind field changes until Nr is set
    ''' or SetDesc is called again.
    ''' </summary>
    Private mDesc As String = Nothing
    Dim m_nr As Integer = 0
    Public Property Nr() As Integer
        Get
            Return m_nr
        End Get
        Set(ByVal value As Integer)
            ' Setting Nr rebuilds the label, because the number is its first part.
            m_nr = value
            SetDesc()
        End Set
    End Property
    Public ReadOnly Property desc() As String
        Get
            Return Me.mDesc
        End Get
    End Property

    Public Sub New()
        Me.Typ.TillatnaTecken = "RCG"
        Me.Typ.Value = "R"

        Me.Insp.Value = False

        Me.GrTyp.TillatnaTecken = "FKI"
        Me.GrTyp.Value = "I"

        Me.Ix.Enhet = "mm4"
        Me.Ix.MinTal = 0
        Me.Ix.MaxTal = 999999999.9999
        Me.Ix.FormatTal = "#0.00000"
        Me.Ix.Base = -4
        Me.Ix.Precision = 4

        Me.Kv.Enhet = "mm4"
        Me.Kv.MinTal = 0
        Me.Kv.MaxTal = 999999999.9999
        Me.Kv.FormatTal = "#0.00000"
        Me.Kv.Base = -4
        Me.Kv.Precision = 4

        Me.SetDesc()
        Me.Modifierad()
    End Sub
    Public Function Modifierad() As Boolean
        Return _
        Me.Typ.Modifierad Or
        Me.Insp.Modifierad Or
        Me.Em.Modifierad Or
        Me.Gm.Modifierad Or
        Me.BX.Modifierad Or
        Me.BY.Modifierad Or
        Me.Area.Modifierad Or
        Me.Ix.Modifierad Or
        Me.Kv.Modifierad Or
        Me.lengd.Modifierad Or
        Me.LFri.Modifierad Or
        Me.GrTyp.Modifierad Or
        Me.kd.Modifierad Or
        Me.nh.Modifierad
    End Function
    Public Sub SetDesc()
        ' Desc
        Select Case Me.GrTyp.Value
            Case "F"
                Me.mDesc = (Me.m_nr + 1).ToString + "_" &
                       Me.Typ.Value + Me.BX.nummm.ToString("####") + "_" &
                       Me.Insp.ValueJN + "_" &
                       Me.GrTyp.Value + Me.nh.txt + "_" &
                       Me.lengd.num.ToString("###")
            Case "K"
                Me.mDesc = (Me.m_nr + 1).ToString + "_" &
                       Me.Typ.Value + Me.BX.nummm.ToString("####") + "_" &
                       Me.Insp.ValueJN + "_" &
                       Me.GrTyp.Value + Me.kd.txt + "_" &
                       Me.lengd.num.ToString("###")
            Case "I"
                Me.mDesc = (Me.m_nr + 1).ToString + "_" &
                       Me.Typ.Value + Me.BX.nummm.ToString("####") + "_" &
                       Me.Insp.ValueJN + "_" &
                       Me.lengd.num.ToString("###")
        End Select
    End Sub
    ' Vid Combo för att välja profilgruppa
    Shared Function ToolTip() As String
        ' Column legend in the same order as the parts SetDesc joins.
        Return "Nr Typ b Insp GrTyp L"
    End Function

    ''' <summary>
    ''' Area is stored in mm2, and the factor 1e-6 gives m2: 90000 mm2 becomes 0.09.
    ''' </summary>
    Public Function Area_m2() As Single
        Area_m2 = Me.Area.num * 0.000001F
    End Function
    ''' <summary>
    ''' Ix and Kv are stored in mm4, and the factor 1e-12 gives m4: 1e9 mm4 becomes 0.001.
    ''' </summary>
    Public Function Ix_m4() As Single
        Ix_m4 = Me.Ix.num * 0.000000000001F
    End Function
    Public Function Kv_m4() As Single
        Kv_m4 = Me.Kv.num * 0.000000000001F
    End Function
    ''' <summary>
    ''' Em and Gm are entered in GPa, and multiplying by 1e6 gives kPa, so the default Em of 34
    ''' becomes 34,000,000.
    ''' </summary>
    Public Function Em_kPa() As Single
        Em_kPa = Me.Em.num * 1000000.0
    End Function
    Public Function Gm_kPa() As Single
        Gm_kPa = Me.Gm.num * 1000000.0
    End Function
    Public Function Nh_kNm3() As Single
        Nh_kNm3 = Me.nh.num * 1000.0
    End Function

    ''' <summary>
    ''' R maps to Rektangular and C to Cirkular. G, and any other letter, maps to Generell.
    ''' </summary>
    Public Function GetTyp() As PalTyper
        Select Case Me.Typ.Value
            Case "R"
                GetTyp = PalTyper.Rektangular
            Case "C"
                GetTyp = PalTyper.Cirkular
            Case Else
                GetTyp = PalTyper.Generell
        End Select
    End Function

    ''' <summary>
    ''' Writes each field of this row to InputParam at row irad, column 0: Typ, Insp and GrTyp as
    ''' text, the rest as Single. GetIndataParam reads the same keys, so any key added here must be
    ''' added there as well.
    ''' </summary>
    Public Sub SetIndataParam(ByVal irad As Integer)

        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_rad_Grupp, Me.Typ.Value, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_rad_Insp, Me.Insp.ValueJN, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_emodul, Me.Em.num, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_gmodul, Me.Gm.num, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bx, Me.BX.num, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_by, Me.BY.num, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_area, Me.Area.num, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Ix, Me.Ix.num, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Kv, Me.Kv.num, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lengd, Me.lengd.num, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lfri, Me.LFri.num, irad, 0)

        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.ePale_mark_rad_GrTyp, Me.GrTyp.Value, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_mark_rad_kd, Me.kd.num, irad, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_mark_rad_nh, Me.nh.num, irad, 0)

    End Sub
    ''' <summary>
    ''' Reverse of SetIndataParam for row irad. Nr and desc are left alone; clsPalDataFile.Add
    ''' assigns Nr afterwards.
    ''' </summary>
    Public Sub GetIndataParam(ByVal irad As Integer)
        Me.Typ.Value = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_rad_Grupp, irad, 0)
        Me.Insp.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_rad_Insp, irad, 0)
        Me.Em.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_emodul, irad, 0)
        Me.Gm.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_gmodul, irad, 0)
        Me.BX.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bx, irad, 0)
        Me.BY.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_by, irad, 0)
        Me.Area.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_area, irad, 0)
        Me.Ix.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Ix, irad, 0)
        Me.Kv.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Kv, irad, 0)
        Me.lengd.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lengd, irad, 0)
        Me.LFri.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lfri, irad, 0)

        Me.GrTyp.Value = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.ePale_mark_rad_GrTyp, irad, 0)
        Me.kd.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_mark_rad_kd, irad, 0)
        Me.nh.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_mark_rad_nh, irad, 0)
    End Sub
End Class
''' <summary>
''' List is Shared, so every instance and the reading modules work on one list.
''' </summary>
Public Class clsPalDataFile
    ' Collection of clsPalData
    Public Shared List As New List(Of clsPalData)
    Private mModifierad As Boolean = False
    ''' <summary>
    ''' Each new instance appends a default row to the shared list, so a second instance adds a
    ''' second row.
    ''' </summary>
    Public Sub New()
        Me.Add(New clsPalData)
    End Sub

    Public Property Modifierad() As Boolean
        Get
            ' Renumbers every row from 0 (setting Nr already rebuilds its label) and ORs each
            ' row's flag into mModifierad. This also repairs row numbers left by Delete.
            Dim i As Integer = 0
            For Each pal As clsPalData In List
                pal.Nr = i
                pal.SetDesc()
                mModifierad = pal.Modifierad Or mModifierad
                i = i + 1
            Next

            ' Reading clears the collection flag, so a change is reported once. A later read gives
            ' True again only if some row's own flag is still set.
            If mModifierad Then
                mModifierad = False
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            ' Lets callers raise or clear the collection flag directly; row flags are still OR-ed
            ' in on the next read.
            mModifierad = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads Modifierad once, which clears the flag. If it was True, all rows are written to
    ''' InputParam. Returns whether that write happened.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Dim mod_ As Boolean
        mod_ = Me.Modifierad
        If mod_ Then
            Me.SetIndataParam()
        End If
        Modifierad_SetIndataParam = mod_
    End Function
    Public Function Antal() As Integer
        Return List.Count
    End Function
    ''' <summary>
    ''' Empties the list without raising mModifierad, unlike Delete.
    ''' </summary>
    Public Sub Initialize()
        List.Clear()
    End Sub
    ''' <summary>
    ''' Nr is set from the count before the append, so it equals the 0-based index: the third row
    ''' gets Nr 2 and a label starting with 3_.
    ''' </summary>
    Public Function Add(ByVal row As clsPalData) As clsPalData
        row.Nr = List.Count
        List.Add(row)
        mModifierad = True
        Add = row
    End Function
    ''' <summary>
    ''' Rows after the removed one keep their old Nr until Modifierad is next read.
    ''' </summary>
    Public Sub Delete(ByVal row As clsPalData)
        List.Remove(row)
        mModifierad = True
    End Sub
    ''' <summary>
    ''' Writes each row at its list index, then stores the count under eTvarsnitt_antal for
    ''' GetIndataParam to read back.
    ''' </summary>
    Public Sub SetIndataParam()
        Dim irad As Integer = 0
        For Each pal As clsPalData In List
            pal.SetIndataParam(irad)
            irad = irad + 1
        Next

        ' Antal
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eTvarsnitt_antal, List.Count, 0, 0)
    End Sub
    ''' <summary>
    ''' Rebuilds the list from InputParam, adding one row per index from 0 to count-1. A stored
    ''' count of 0 leaves the list empty.
    ''' </summary>
    Public Sub GetIndataParam()
        Dim irad As Integer
        List.Clear()
        Dim bMod As Boolean
        ' Antal
        Dim iantal As Integer = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eTvarsnitt_antal, 0, 0)
        For irad = 0 To iantal - 1
            Dim pal As New clsPalData
            pal.GetIndataParam(irad)
            Add(pal)

        Next
        ' The value is discarded; reading it renumbers the rows and leaves mModifierad False,
        ' clearing the flag each Add raised.
        bMod = Modifierad
    End Sub

    ''' <summary>
    ''' Returns the index of the first row whose label equals desc, or -1 if none does. The labels
    ''' must be current for a match.
    ''' </summary>
    Public Shared Function GetKey(ByVal desc As String) As Integer
        Return List.FindIndex(Function(x As clsPalData) x.desc = desc)
    End Function
    ''' <summary>
    ''' key is a 0-based list index; a value outside 0..Count-1 makes the List indexer throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Public Shared Function GetDesc(ByVal key As Integer) As String
        Return List(key).desc
    End Function

End Class
