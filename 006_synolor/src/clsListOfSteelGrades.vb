''' <summary>
''' Builds and serves a catalogue of steel grades, where each entry groups name variants under one
''' standard with their strengths and weld factor. The constructor fills a shared list of grade
''' objects and a shared, sorted list of "name/standard" strings. The lookups scan the grade list in
''' insertion order and return the first entry whose name list holds the wanted name. Callers reach
''' one object through Instance, and GetpSteelGradeWithProfile rewrites a chosen grade to the
''' variant that fits a profile family before that lookup.
''' </summary>
Public Class clsListOfSteelGrades
    ''' <summary>
    ''' Shared by every instance, and its insertion order decides which entry wins when a name
    ''' appears under several standards.
    ''' </summary>
    Private Shared ListOfSteelGrades As New List(Of clsSteelGrade)
    ''' <summary>
    ''' Filled in the constructor with one "name/standard" string per name variant, in the form that
    ''' GetpSteelGrade and pSteelGradeModifierad split on "/".
    ''' </summary>
    Public Shared szListOfSteelGrades As New List(Of String)

    Private Shared m_Instance As clsListOfSteelGrades

    ' * Acces to Singleton
    ' *
    ' * @param  <none>
    ' * @return singleton class instance
    ' */
    Public Shared ReadOnly Property Instance() As clsListOfSteelGrades
        Get
            If m_Instance Is Nothing Then
                m_Instance = New clsListOfSteelGrades
            End If
            Return m_Instance
        End Get
    End Property
    Private m_pCurrentSteelGrade As clsSteelGrade
    ''' <summary>
    ''' The name that pSteelGrade_Z_plat looks up and that GetpSteelGradeWithProfile compares
    ''' exactly.
    ''' </summary>
    Private Const Z_plat_desc = "S355N+Z35"
    ''' <summary>
    ''' In GetpSteelGradeWithProfile, a grade that starts with the same four characters is replaced
    ''' by this full name.
    ''' </summary>
    Private Const S_special = "S413J2"

    ''' <summary>
    ''' Each entry gives names, standard, fy, fu and weld factor, and entries with seven arguments
    ''' also give fy and fu for thick material. Names such as S235H appear under both EN10210_1 and
    ''' EN10219_1, so a lookup by name alone finds the EN10210_1 entry, because it is added first.
    ''' </summary>
    Public Sub New()

        'S235
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S235", "S235J2", "S235JR"}), enumSteelStandard.EN10025_2, 235, 360, 215, 360, 0.8))
        'S275
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S275", "S275J2", "S275JR"}), enumSteelStandard.EN10025_2, 275, 430, 255, 410, 0.85))
        'S355
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S355", "S355J2", "S355JR"}), enumSteelStandard.EN10025_2, 355, 510, 335, 470, 0.9))
        'S420
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S420", "S420J2", "S420JR"}), enumSteelStandard.EN10025_2, 440, 550, 410, 550, 1.0))

        'S275
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S275N", "S275NL"}), enumSteelStandard.EN10025_3, 275, 390, 255, 370, 0.85))
        'S355
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S355N", "S355NL"}), enumSteelStandard.EN10025_3, 355, 490, 335, 470, 0.9))
        'S355+Z
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({Z_plat_desc}), enumSteelStandard.EN10025_3, 355, 490, 335, 470, 0.9))
        'S420
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S420N", "S420NL"}), enumSteelStandard.EN10025_3, 420, 520, 390, 520, 1.0))
        'S460
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S460N", "S460NL"}), enumSteelStandard.EN10025_3, 460, 540, 430, 540, 1.0))

        'S235
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S235H", "S235J2H"}), enumSteelStandard.EN10210_1, 235, 360, 215, 340, 0.8))
        'S275
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S275H", "S275J2H"}), enumSteelStandard.EN10210_1, 275, 430, 255, 410, 0.85))
        'S355
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S355H", "S355J2H"}), enumSteelStandard.EN10210_1, 355, 510, 335, 490, 0.9))

        'S275
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S275M", "S275ML"}), enumSteelStandard.EN10025_4, 275, 370, 255, 360, 0.85))
        'S355
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S355M", "S355ML"}), enumSteelStandard.EN10025_4, 355, 470, 335, 450, 0.9))
        'S420
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S420M", "S420ML"}), enumSteelStandard.EN10025_4, 420, 520, 390, 500, 1.0))
        'S460
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S460M", "S460ML"}), enumSteelStandard.EN10025_4, 460, 540, 430, 530, 1.0))

        'S275
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S275NH", "S275NLH"}), enumSteelStandard.EN10210_1, 275, 390, 255, 370, 0.85))
        'S355
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S355NH", "S355NLH"}), enumSteelStandard.EN10210_1, 355, 470, 335, 470, 0.9))
        'S420
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S420NH", "S420NLH"}), enumSteelStandard.EN10210_1, 420, 540, 390, 520, 1.0))
        'S460
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S460NH", "S460NLH"}), enumSteelStandard.EN10210_1, 460, 550, 430, 550, 1.0))

        'S235
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S235H", "S235J2H"}), enumSteelStandard.EN10219_1, 235, 360, 0.8))
        'S275
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S275H", "S275J2H"}), enumSteelStandard.EN10219_1, 275, 430, 0.85))
        'S355
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S355H", "S355J2H"}), enumSteelStandard.EN10219_1, 355, 510, 0.9))

        'S275
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S275MH", "S275MLH"}), enumSteelStandard.EN10219_1, 275, 360, 0.85))
        'S355
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S355MH", "S355MLH"}), enumSteelStandard.EN10219_1, 355, 470, 0.9))
        'S420
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S420MH", "S420MLH"}), enumSteelStandard.EN10219_1, 420, 500, 1.0))
        'S460
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S460MH", "S460MLH"}), enumSteelStandard.EN10219_1, 460, 530, 1.0))

        ' Se EN10149-2, Hot rolled flat products made of high yield strength steels for cold forming - Part 2: Technical delivery conditions for thermomechanical rolled steel
        ' Notera att dessa material inte finns som standard kvaliter i Sverige.
        'S420MC
        clsListOfSteelGrades.ListOfSteelGrades.Add(New clsSteelGrade(New List(Of String)({"S420MC"}), enumSteelStandard.EN10149_2, 420, 500, 0.8))

        ' Every name variant gets its own string, so hollow-section names listed under two
        ' standards appear twice with different standard text.
        For Each SteelGrade As clsSteelGrade In clsListOfSteelGrades.ListOfSteelGrades
            For Each szSteelGrade As String In SteelGrade.ListSteelGrades
                clsListOfSteelGrades.szListOfSteelGrades.Add(szSteelGrade & "/" & SteelGrade.Standard())
            Next
        Next
        ' The sort is alphabetical, so positions in this list do not follow the order of the grade
        ' list.
        szListOfSteelGrades.Sort()

    End Sub

    ''' <summary>vald stålkvalite</summary>
    Public Property pSteelGrade() As clsSteelGrade
        Get
            Return Me.m_pCurrentSteelGrade
        End Get
        Set(ByVal pT As clsSteelGrade)
            Me.m_pCurrentSteelGrade = pT
        End Set
    End Property


    ''' <summary>
    ''' Returns Nothing when no entry lists the exact name. Matching goes through List.IndexOf, so
    ''' it is case sensitive.
    ''' </summary>
    Public Function Find_pSteelGrade(ByVal szSteelGrade As String) As clsSteelGrade
        For Each SteelGrade In clsListOfSteelGrades.ListOfSteelGrades
            If SteelGrade.Contains(szSteelGrade) Then Return SteelGrade
        Next
        Return Nothing
    End Function

    Public Function Find_pSteelGrade(ByVal szSteelGrade As String, ByVal eStandard As enumSteelStandard) As clsSteelGrade
        For Each SteelGrade In clsListOfSteelGrades.ListOfSteelGrades
            ' And evaluates Contains on every entry, so an entry whose name matches but whose
            ' standard differs still records the matched variant position.
            If SteelGrade.Contains(szSteelGrade) And SteelGrade.eStandard = eStandard Then Return SteelGrade
        Next
        Return Nothing
    End Function

    Public Function pSteelGrade_Z_plat() As clsSteelGrade
        Return Find_pSteelGrade(Z_plat_desc)
    End Function

    ''' <summary>
    ''' Starting grade of clsSteelInputData, which resolves to the EN10025_2 entry.
    ''' </summary>
    Public Function pSteelStdGradeTruss() As clsSteelGrade
        Return Find_pSteelGrade("S355J2")
    End Function

    ''' <summary>
    ''' Accepts a bare name or a string from szListOfSteelGrades. Only the part before the first "/"
    ''' is used, so the standard text is ignored and the first entry that holds the name wins.
    ''' </summary>
    Public Function GetpSteelGrade(Optional ByVal szSteelDesc As String = "S355J2") As clsSteelGrade
        Dim szSteelGrade As String
        Dim temp() As String
        If szSteelDesc.Contains("/") Then
            temp = Split(szSteelDesc, "/")
            szSteelGrade = temp(0)
        Else
            szSteelGrade = szSteelDesc
        End If
        For Each SteelGrade In clsListOfSteelGrades.ListOfSteelGrades
            If SteelGrade.Contains(szSteelGrade) = True Then Return SteelGrade
        Next
        ' An unknown or empty name yields the S355J2 entry rather than Nothing.
        Return Me.Find_pSteelGrade("S355J2")
    End Function

    ''' <summary>
    ''' The grade prefix is tested before the profile, so an S420 or S460 grade on a KKR or VKR
    ''' profile gets no H suffix. Examples: S420J2 with a UNP profile becomes S420M, and with
    ''' another U profile it becomes S420MC. S355 with a KKR profile becomes S355H, searched under
    ''' EN10219_1; with a VKR profile it is searched under EN10210_1.
    ''' </summary>
    Public Function GetpSteelGradeWithProfile(ByVal szProfile As String, ByVal szSteelGrade As String) As clsSteelGrade
        If szSteelGrade = Z_plat_desc Then
            Return Me.pSteelGrade_Z_plat()
        ElseIf (Left(szSteelGrade, 4) = Left(S_special, 4)) Then
            szSteelGrade = S_special
        ElseIf (Left(szSteelGrade, 4) = "S420") Then
            ' UNP is tested before the single U, so UNP profiles do not reach the U branch.
            If (Left(szProfile, 3) = "UNP") Then
                szSteelGrade = "S420M"
            ElseIf (Left(szProfile, 1) = "U") Then
                szSteelGrade = "S420MC"
            ElseIf (Left(szProfile, 1) = "L") Then
                szSteelGrade = "S420M"
            End If
        ElseIf (Left(szSteelGrade, 4) = "S460") Then
            If (Left(szProfile, 3) = "UNP") Then
                szSteelGrade = "S460M"
            ElseIf (Left(szProfile, 1) = "U") Then
                szSteelGrade = "S460M"
            ElseIf (Left(szProfile, 1) = "L") Then
                szSteelGrade = "S460M"
            End If
        ElseIf (Left(szProfile, 3) = "KKR") Then
            ' H is appended only when the name has none, so S355J2 becomes S355J2H.
            If Not szSteelGrade.Contains("H") Then szSteelGrade += "H"
            Return Me.Find_pSteelGrade(szSteelGrade, enumSteelStandard.EN10219_1)
        ElseIf (Left(szProfile, 3) = "VKR") Then
            If Not szSteelGrade.Contains("H") Then szSteelGrade += "H"
            Return Me.Find_pSteelGrade(szSteelGrade, enumSteelStandard.EN10210_1)
        End If
        ' The final name is looked up without a standard and returns Nothing when the catalogue
        ' does not hold it.
        Return Me.Find_pSteelGrade(szSteelGrade)
    End Function

    ''' <summary>
    ''' Expects "name/standard" as in szListOfSteelGrades, because without a "/" temp(1) does not
    ''' exist and the call throws. Both name and standard must match.
    ''' </summary>
    Public Sub pSteelGradeModifierad(ByRef pSteelGrade As clsSteelGrade, ByVal szSteelDesc As String)
        Dim temp() As String
        Dim szSteelGrade, szStandard As String
        temp = Split(szSteelDesc, "/")
        szSteelGrade = temp(0)
        szStandard = temp(1)
        For Each SteelGrade In clsListOfSteelGrades.ListOfSteelGrades
            If SteelGrade.Contains(szSteelGrade) = True AndAlso SteelGrade.Standard() = szStandard Then
                pSteelGrade = SteelGrade
                ' The flag is set on the shared catalogue object, so every holder of this grade
                ' sees it as modified. When nothing matches, pSteelGrade is left as passed in.
                pSteelGrade.Modifierad = True
                Exit For
            End If
        Next
    End Sub

End Class
