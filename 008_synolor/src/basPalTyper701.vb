''' <summary>
''' Fills the ByRef outputs from one clsPalDataFile.List row, using a 0-based Item. Area, Ix, Kv, Em
''' and Gm go through their m2, m4 and kPa converters, nh is scaled by 1000, kd goes to BEDD, and
''' the remaining values are copied as they are. If Item is not below the count, it returns False
''' and assigns nothing.
''' </summary>
Module basPalTyper701

    Public Function PalTyper701(ByRef Item As Integer, _
    ByRef ePaltyp As PalTyper, _
    ByRef M As Integer, _
    ByRef EM As Single, _
    ByRef GM As Single, _
    ByRef BX As Single, _
    ByRef BY As Single, _
    ByRef AREA As Single, _
    ByRef I As Single, _
    ByRef Kv As Single, _
    ByRef LENGD As Single, _
    ByRef LFRI As Single, _
    ByRef GRTYP As String, _
    ByRef BEDD As Single, _
    ByRef NH As Single, _
    ByRef CMND As String) As Boolean

        If Item < clsPalDataFile.List.Count Then
            With clsPalDataFile.List(Item)
                ePaltyp = .GetTyp()
                M = .Insp.lValue
                EM = .Em_kPa
                GM = .Gm_kPa
                BX = .BX.num
                BY = .BY.num
                AREA = .Area_m2
                I = .Ix_m4
                Kv = .Kv_m4
                LENGD = .lengd.num
                LFRI = .LFri.num
                GRTYP = .GrTyp.Value
                BEDD = .kd.num
                NH = .Nh_kNm3
            End With
            Return True
        Else
            Return False
        End If

    End Function
End Module
