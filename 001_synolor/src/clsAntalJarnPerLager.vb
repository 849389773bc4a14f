''' <summary>
''' Holds twenty integer counters, OkLager1 to OkLager10 and UkLager1 to UkLager10, each a
''' clsHelTal. It moves them to and from the shared input parameter store at
''' basCyraDex.cyraDex.InputParam. GetIndataParam fills the counters from two array-valued
''' parameters, SetIndataParam writes them back, and both finish by calling the overridable Save2For
''' hook. SetLimit sets the allowed range on every counter, first to 0–999 in the constructor and
''' later through the Tvarsnittstyp setter. Modifierad reports whether any counter changed,
''' Modifierad_SetIndataParam writes back only in that case, and JarniLagerOk and JarniLagerUk read
''' one counter by a 1-based number.
''' </summary>
Public Class clsAntalJarnPerLager

    ''' <summary>
    ''' OkLagerN is stored at index N-1 of eArmering_Jarn_Ok_Per_Lager. Only the Select Case in
    ''' JarniLagerOk reaches these ten fields by number.
    ''' </summary>
    Public OkLager1 As clsHelTal
    Public OkLager2 As clsHelTal
    Public OkLager3 As clsHelTal
    Public OkLager4 As clsHelTal
    Public OkLager5 As clsHelTal
    Public OkLager6 As clsHelTal
    Public OkLager7 As clsHelTal
    Public OkLager8 As clsHelTal
    Public OkLager9 As clsHelTal
    Public OkLager10 As clsHelTal
    ''' <summary>
    ''' UkLagerN mirrors OkLagerN but maps to index N-1 of eArmering_Jarn_Uk_Per_Lager, and
    ''' JarniLagerUk reads it by number.
    ''' </summary>
    Public UkLager1 As clsHelTal
    Public UkLager2 As clsHelTal
    Public UkLager3 As clsHelTal
    Public UkLager4 As clsHelTal
    Public UkLager5 As clsHelTal
    Public UkLager6 As clsHelTal
    Public UkLager7 As clsHelTal
    Public UkLager8 As clsHelTal
    Public UkLager9 As clsHelTal
    Public UkLager10 As clsHelTal

    ''' <summary>
    ''' All twenty fields must be created before SetLimit runs, because SetLimit dereferences every
    ''' one of them without a null check.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        OkLager1 = New clsHelTal
        OkLager2 = New clsHelTal
        OkLager3 = New clsHelTal
        OkLager4 = New clsHelTal
        OkLager5 = New clsHelTal
        OkLager6 = New clsHelTal
        OkLager7 = New clsHelTal
        OkLager8 = New clsHelTal
        OkLager9 = New clsHelTal
        OkLager10 = New clsHelTal
        UkLager1 = New clsHelTal
        UkLager2 = New clsHelTal
        UkLager3 = New clsHelTal
        UkLager4 = New clsHelTal
        UkLager5 = New clsHelTal
        UkLager6 = New clsHelTal
        UkLager7 = New clsHelTal
        UkLager8 = New clsHelTal
        UkLager9 = New clsHelTal
        UkLager10 = New clsHelTal

        ' Starts with the wider 0 to 999 range, the same one the eplatta case of Tvarsnittstyp
        ' sets, so the counters are bounded even if Tvarsnittstyp is never assigned.
        SetLimit(0.0, 999.0)
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Write-only, and the type itself is not stored, only the limits it implies. Assigning it
    ''' again overwrites the range on all twenty counters, and this class does not reassign num
    ''' here.
    ''' </summary>
    Public WriteOnly Property Tvarsnittstyp() As enumTvarSnittsTyper
        Set(ByVal value As enumTvarSnittsTyper)
            If value = enumTvarSnittsTyper.eplatta Then
                SetLimit(0.0, 999.0)
            Else
                ' Every type other than eplatta lowers the upper bound to 300; a count of 400 fits
                ' the eplatta range but not this one.
                SetLimit(0.0, 300.0)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Applies the same fMin and fMax to all twenty counters, so there is no per-layer limit and
    ''' the Ok and Uk counters always share one range.
    ''' </summary>
    Private Sub SetLimit(ByVal fMin As Single, ByVal fMax As Single)
        OkLager1.MinTal = fMin
        OkLager1.MaxTal = fMax
        OkLager2.MinTal = fMin
        OkLager2.MaxTal = fMax
        OkLager3.MinTal = fMin
        OkLager3.MaxTal = fMax
        OkLager4.MinTal = fMin
        OkLager4.MaxTal = fMax
        OkLager5.MinTal = fMin
        OkLager5.MaxTal = fMax
        OkLager6.MinTal = fMin
        OkLager6.MaxTal = fMax
        OkLager7.MinTal = fMin
        OkLager7.MaxTal = fMax
        OkLager8.MinTal = fMin
        OkLager8.MaxTal = fMax
        OkLager9.MinTal = fMin
        OkLager9.MaxTal = fMax
        OkLager10.MinTal = fMin
        OkLager10.MaxTal = fMax

        UkLager1.MinTal = fMin
        UkLager1.MaxTal = fMax
        UkLager2.MinTal = fMin
        UkLager2.MaxTal = fMax
        UkLager3.MinTal = fMin
        UkLager3.MaxTal = fMax
        UkLager4.MinTal = fMin
        UkLager4.MaxTal = fMax
        UkLager5.MinTal = fMin
        UkLager5.MaxTal = fMax
        UkLager6.MinTal = fMin
        UkLager6.MaxTal = fMax
        UkLager7.MinTal = fMin
        UkLager7.MaxTal = fMax
        UkLager8.MinTal = fMin
        UkLager8.MaxTal = fMax
        UkLager9.MinTal = fMin
        UkLager9.MaxTal = fMax
        UkLager10.MinTal = fMin
        UkLager10.MaxTal = fMax
    End Sub

    Public Sub GetIndataParam()
        ' The third argument is the zero-based array slot, so OkLager1 reads slot 0 and OkLager10
        ' reads slot 9; the last argument is 0 on every call.
        OkLager1.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 0, 0)
        OkLager2.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 1, 0)
        OkLager3.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 2, 0)
        OkLager4.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 3, 0)
        OkLager5.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 4, 0)
        OkLager6.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 5, 0)
        OkLager7.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 6, 0)
        OkLager8.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 7, 0)
        OkLager9.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 8, 0)
        OkLager10.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, 9, 0)

        UkLager1.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 0, 0)
        UkLager2.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 1, 0)
        UkLager3.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 2, 0)
        UkLager4.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 3, 0)
        UkLager5.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 4, 0)
        UkLager6.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 5, 0)
        UkLager7.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 6, 0)
        UkLager8.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 7, 0)
        UkLager9.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 8, 0)
        UkLager10.num = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, 9, 0)
        ' Save2For runs only after all twenty reads, so an override sees the complete loaded set.
        Save2For()
    End Sub

    Public Sub SetIndataParam()
        ' The argument order differs from GetIndataParamInteger: here the value comes before the
        ' slot index.
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager1.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager2.num, 1, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager3.num, 2, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager4.num, 3, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager5.num, 4, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager6.num, 5, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager7.num, 6, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager8.num, 7, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager9.num, 8, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Ok_Per_Lager, OkLager10.num, 9, 0)

        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager1.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager2.num, 1, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager3.num, 2, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager4.num, 3, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager5.num, 4, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager6.num, 5, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager7.num, 6, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager8.num, 7, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager9.num, 8, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Jarn_Uk_Per_Lager, UkLager10.num, 9, 0)
        ' Save2For is also called after writing, so an override runs on both load and save.
        Save2For()
    End Sub

    ''' <summary>
    ''' Uses Or rather than OrElse, so all twenty Modifierad members are evaluated even after one
    ''' returns True.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return OkLager1.Modifierad Or OkLager2.Modifierad Or OkLager3.Modifierad Or
        OkLager4.Modifierad Or OkLager5.Modifierad Or OkLager6.Modifierad Or
        OkLager7.Modifierad Or OkLager8.Modifierad Or OkLager9.Modifierad Or
        OkLager10.Modifierad Or
          UkLager1.Modifierad Or UkLager2.Modifierad Or UkLager3.Modifierad Or
        UkLager4.Modifierad Or UkLager5.Modifierad Or UkLager6.Modifierad Or
        UkLager7.Modifierad Or UkLager8.Modifierad Or UkLager9.Modifierad Or UkLager10.Modifierad
    End Function

    Public Function Modifierad_SetIndataParam() As Boolean
        Dim Mod_ As Boolean
        Mod_ = Modifierad()
        ' Writes back only when at least one counter reports a change; when none has changed, the
        ' store is left untouched and Save2For is not called.
        If Mod_ Then
            SetIndataParam()
        End If
        Modifierad_SetIndataParam = Mod_
    End Function

    ''' <summary>
    ''' iLager is 1-based: 1 returns OkLager1.num and 10 returns OkLager10.num. A value outside 1 to
    ''' 10, such as 0 or 11, matches no Case and returns the Short default of 0.
    ''' </summary>
    Public Function JarniLagerOk(ByVal iLager As Short) As Short
        Select Case iLager
            Case 1
                JarniLagerOk = OkLager1.num
            Case 2
                JarniLagerOk = OkLager2.num
            Case 3
                JarniLagerOk = OkLager3.num
            Case 4
                JarniLagerOk = OkLager4.num
            Case 5
                JarniLagerOk = OkLager5.num
            Case 6
                JarniLagerOk = OkLager6.num
            Case 7
                JarniLagerOk = OkLager7.num
            Case 8
                JarniLagerOk = OkLager8.num
            Case 9
                JarniLagerOk = OkLager9.num
            Case 10
                JarniLagerOk = OkLager10.num
        End Select
        JarniLagerOk = JarniLagerOk
    End Function

    ''' <summary>
    ''' Same 1-based mapping onto UkLager1 to UkLager10; for example, iLager 3 returns UkLager3.num,
    ''' and out-of-range input returns 0.
    ''' </summary>
    Public Function JarniLagerUk(ByVal iLager As Short) As Short
        Select Case iLager
            Case 1
                JarniLagerUk = UkLager1.num
            Case 2
                JarniLagerUk = UkLager2.num
            Case 3
                JarniLagerUk = UkLager3.num
            Case 4
                JarniLagerUk = UkLager4.num
            Case 5
                JarniLagerUk = UkLager5.num
            Case 6
                JarniLagerUk = UkLager6.num
            Case 7
                JarniLagerUk = UkLager7.num
            Case 8
                JarniLagerUk = UkLager8.num
            Case 9
                JarniLagerUk = UkLager9.num
            Case 10
                JarniLagerUk = UkLager10.num
        End Select
        JarniLagerUk = JarniLagerUk
    End Function

    ''' <summary>
    ''' Empty here; a derived class can override it to act after GetIndataParam or SetIndataParam
    ''' has moved all the values.
    ''' </summary>
    Public Overridable Sub Save2For()
    End Sub
End Class
