' Three classes describe a reinforcement path along a structure. clsRef fills a shared list of
' labelled positions: begin, end and each support. clsLines keeps four lists of line numbers, one
' per check type. It merges them into one ordered union and picks a middle entry of that union as
' the current line. clsReinforcment reads the section count and length of that current line from
' the path geometry and passes them to its bending and shear parts. It saves and loads its own
' options, and those of its parts, through cyraDex.InputParam under one id, and clsLines rebuilds
' its union after loading.
Imports System.Math

Public Class clsRef
    ''' <summary>
    ''' Shared by every clsRef instance, so each Generate call clears and refills the one list that
    ''' all of them read.
    ''' </summary>
    Public Shared Items As New List(Of structRef)
    Private m_eRef As enumRef
    Public Property eRef() As enumRef
        Get
            Return m_eRef
        End Get
        Set(ByVal NewValue As enumRef)
            m_eRef = NewValue
        End Set
    End Property
    ''' <summary>
    ''' The getter indexes Items by the enum value. The setter walks Items while counting m_eRef up
    ''' from eBeg, and on the first description match it copies that item's x into xRef. If nothing
    ''' matches, m_eRef falls back to eBeg and xRef keeps its old value.
    ''' </summary>
    Public Property txt() As String
        Get
            Return Items.Item(m_eRef).desc
        End Get
        Set(ByVal NewValue As String)
            m_eRef = enumRef.eBeg
            For Each itemx In Items
                If itemx.desc = NewValue Then
                    xRef = Items.Item(m_eRef).x
                    Exit Property
                End If
                m_eRef += 1
            Next
            m_eRef = enumRef.eBeg
        End Set
    End Property
    Public xRef As Integer

    ''' <summary>
    ''' Rebuilds Items in a fixed order: begin at 0, end at the current reinforcement length, then
    ''' one entry per section flagged as a support. Labels are Swedish when the current language is
    ''' Sv.
    ''' </summary>
    Sub Generate(ByVal Lines As clsLines, ByVal CurrentNoOfSections As Integer)
        Dim x As Single
        Dim ifSupport As Boolean
        Dim item As New structRef
        Items.Clear()
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            item.desc = "Start"
        Else

            item.desc = "Begin"
        End If
        item.x = 0.0F
        Items.Add(item)
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            item.desc = "Slut"
        Else
            item.desc = "End"
        End If
        item.x = cyraDex.Construction.CurrentReinforcment.Lengd
        Items.Add(item)
        Dim MaxStd As Integer = 0
        For s As Integer = 0 To CurrentNoOfSections - 1
            ' Load is expected to set x and ifSupport for section s of the current line; both are
            ' read straight after the call.
            cyraDex.Construction.Geometry.path.Load(Lines.current, s, x, ifSupport)
            If ifSupport Then
                ' Supports are numbered from 1 in section order. With supports at sections 0 and
                ' 5, the labels become "Support 1" and "Support 2".
                MaxStd = MaxStd + 1
                If clsfrm.CurrentLanguage = enumLanguage.Sv Then
                    item.desc = "Stöd nr" & MaxStd.ToString
                Else
                    item.desc = "Support " & MaxStd.ToString
                End If
                item.x = x
                Items.Add(item)
            End If
        Next

    End Sub

End Class
Public Class clsLines
    Private mULSBending As List(Of Integer)
    Private mULSShear As List(Of Integer)
    Private mSLSBending As List(Of Integer)
    Private mFatigue As List(Of Integer)
    Private lines As New List(Of Integer)
    Private mModifierad As Boolean = True
    ''' <summary>
    ''' Shared, so the count is the same for every clsLines instance.
    ''' </summary>
    Private Shared mlinesCount As Integer
    Public Shared desc As New List(Of String)

    Shared Property Count() As Integer
        Get
            Return mlinesCount
        End Get
        Set(ByVal NewValue As Integer)
            mlinesCount = NewValue
        End Set
    End Property
    ''' <summary>
    ''' Pads a description to four characters for column output. "7" gives "  7 ", "12" gives " 12 "
    ''' and "123" gives "123 ". Longer text keeps only its last four characters, and an empty string
    ''' falls to Case Else and stays empty.
    ''' </summary>
    Shared Function desc4(ByVal nr) As String
        Select Case desc(nr).Length
            Case 1
                Return "  " & desc(nr) & " "
            Case 2
                Return " " & desc(nr) & " "
            Case 3
                Return desc(nr) & " "
            Case Else
                Return Right(desc(nr), 4)
        End Select
    End Function
    ''' <summary>
    ''' The getter returns the merged union, not the list that was set. The setter stores the same
    ''' list object in all four check fields, so they share it until one is replaced, and Update
    ''' must run afterwards to refresh the union.
    ''' </summary>
    Property All() As List(Of Integer)
        Get
            Return lines
        End Get
        Set(ByVal NewValue As List(Of Integer))
            mULSBending = NewValue
            mULSShear = NewValue
            mSLSBending = NewValue
            mFatigue = NewValue
        End Set
    End Property
    Property ULSBending() As List(Of Integer)
        Get
            Return mULSBending
        End Get
        Set(ByVal NewValue As List(Of Integer))
            mULSBending = NewValue
        End Set
    End Property
    Property ULSShear() As List(Of Integer)
        Get
            Return mULSShear
        End Get
        Set(ByVal NewValue As List(Of Integer))
            mULSShear = NewValue
        End Set
    End Property
    Property SLSBending() As List(Of Integer)
        Get
            Return mSLSBending
        End Get
        Set(ByVal NewValue As List(Of Integer))
            mSLSBending = NewValue
        End Set
    End Property
    Property Fatigue() As List(Of Integer)
        Get
            Return mFatigue
        End Get
        Set(ByVal NewValue As List(Of Integer))
            mFatigue = NewValue
        End Set
    End Property
    ''' <summary>
    ''' Builds the union in order of first appearance. ULSBending entries are copied as they are,
    ''' duplicates included, and later lists add only values not yet present. For example,
    ''' ULSBending {0,1}, ULSShear {1,2}, SLSBending {} and Fatigue {3} give {0,1,2,3}.
    ''' </summary>
    Sub Update()
        lines.Clear()
        Dim item1 As Integer
        For Each item1 In mULSBending
            lines.Add(item1)
        Next
        For Each ItemEx As Integer In mULSShear
            If Not lines.Contains(ItemEx) Then
                lines.Add(ItemEx)
            End If
        Next
        For Each ItemEx As Integer In mSLSBending
            If Not lines.Contains(ItemEx) Then
                lines.Add(ItemEx)
            End If
        Next
        For Each ItemEx As Integer In mFatigue
            If Not lines.Contains(ItemEx) Then
                lines.Add(ItemEx)
            End If
        Next
        ' Raises the flag that Modifierad reports once.
        mModifierad = True
    End Sub
    ''' <summary>
    ''' Read-and-clear. It returns True once after construction or after each Update, and False on
    ''' every later call until the next Update.
    ''' </summary>
    Function Modifierad() As Boolean
        If mModifierad Then
            mModifierad = False
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Gives each check its own list holding 0 to NoOfLines-1, so changing one list does not affect
    ''' the others.
    ''' </summary>
    Private Sub mkLists(ByVal NoOfLines As Integer)
        mULSBending = New List(Of Integer)
        mULSShear = New List(Of Integer)
        mSLSBending = New List(Of Integer)
        mFatigue = New List(Of Integer)
        Dim nr As Integer
        For nr = 0 To NoOfLines - 1
            mULSBending.Add(nr)
            mULSShear.Add(nr)
            mSLSBending.Add(nr)
            mFatigue.Add(nr)
        Next

    End Sub
    ''' <summary>
    ''' Picks a middle entry of the union and returns -1 when the union is empty. Callers pass the
    ''' result straight to the path geometry.
    ''' </summary>
    Function current() As Integer
        Dim idx As Integer = 0
        If lines.Count = 0 Then
            Return -1
        ElseIf lines.Count = 1 OrElse lines.Count = 2 Then
            idx = 0
        ElseIf lines.Count = 3 OrElse lines.Count = 4 OrElse lines.Count = 5 Then
            idx = 1
        ElseIf lines.Count = 6 OrElse lines.Count = 7 Then
            idx = 2
        Else
            ' Count/2 is a Double and is rounded when it is stored in the Integer. A count of 8
            ' gives index 3, while a count of 9 gives 3.5, which rounds to index 4.
            idx = lines.Count / 2 - 1
        End If
        Return lines(idx)
    End Function
    ''' <summary>
    ''' Stores each list as integers at indexes 0, 1, 2 and so on under its own key and the given
    ''' id.
    ''' </summary>
    Sub SetIndataParam(ByVal id As Integer)
        Dim i As Integer = 0
        i = 0
        ' Clearing the old items first matters: if a shorter list were written over a longer one,
        ' stale trailing entries would remain and GetIndataParam would read them back.
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ecdb_Lines_ULSBending_rad_kol, id)
        For Each item1 As Integer In mULSBending
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.ecdb_Lines_ULSBending_rad_kol, item1, id, i)
            i = i + 1
        Next
        i = 0
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ecdb_Lines_ULSShear_rad_kol, id)
        For Each item1 As Integer In mULSShear
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.ecdb_Lines_ULSShear_rad_kol, item1, id, i)
            i = i + 1
        Next
        i = 0
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ecdb_Lines_SLSBending_rad_kol, id)
        For Each item1 As Integer In mSLSBending
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.ecdb_Lines_SLSBending_rad_kol, item1, id, i)
            i = i + 1
        Next
        i = 0
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ecdb_Lines_Fatigue_rad_kol, id)
        For Each item1 As Integer In mFatigue
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.ecdb_Lines_Fatigue_rad_kol, item1, id, i)
            i = i + 1
        Next



    End Sub
    ''' <summary>
    ''' Reads each list from index 0 and stops at the first undefined index, so any gap in stored
    ''' indexes cuts the list short. id is not changed.
    ''' </summary>
    Sub GetIndataParam(ByRef id As Integer)
        Dim i As Integer = 0
        i = 0
        mULSBending = New List(Of Integer)
        While cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.ecdb_Lines_ULSBending_rad_kol, id, i)
            mULSBending.Add(cyraDex.InputParam.GetIndataParamInteger(enumInPar.ecdb_Lines_ULSBending_rad_kol, id, i))
            i = i + 1
        End While
        i = 0
        mULSShear = New List(Of Integer)
        While cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.ecdb_Lines_ULSShear_rad_kol, id, i)
            mULSShear.Add(cyraDex.InputParam.GetIndataParamInteger(enumInPar.ecdb_Lines_ULSShear_rad_kol, id, i))
            i = i + 1
        End While
        i = 0
        mSLSBending = New List(Of Integer)
        While cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.ecdb_Lines_SLSBending_rad_kol, id, i)
            mSLSBending.Add(cyraDex.InputParam.GetIndataParamInteger(enumInPar.ecdb_Lines_SLSBending_rad_kol, id, i))
            i = i + 1
        End While
        i = 0
        mFatigue = New List(Of Integer)
        While cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.ecdb_Lines_Fatigue_rad_kol, id, i)
            mFatigue.Add(cyraDex.InputParam.GetIndataParamInteger(enumInPar.ecdb_Lines_Fatigue_rad_kol, id, i))
            i = i + 1
        End While
        ' Rebuilds the union and sets the modified flag, so current() and Modifierad reflect the
        ' loaded lists.
        Update()
    End Sub
End Class
Public Class clsReinforcment
    Public Desc As String = Nothing
    Public Lines As New clsLines
    ''' <summary>
    ''' Created in the constructor because it needs the ULS section object.
    ''' </summary>
    Public AsBending As clsAsBending
    Public AsShear As New clsAsShear
    Public ShearDimList As New clsShearDimList
    Public ShearBuffer As New clsShearBuffer
    Public ShearBuffer_ref As New clsShearBuffer
    ''' <summary>
    ''' These choose maximum or average evaluation for bending and shear. The constructor replaces
    ''' their initial values with the user settings.
    ''' </summary>
    Public ifBendingMax As New clsCheckJN(True)
    Public ifBendingAverage As New clsCheckJN(False)
    Public ifShearMax As New clsCheckJN(True)
    Public ifShearAverage As New clsCheckJN(False)
    Public GenerateAsModule As Boolean = True
    Public ifShearResultant As New clsCheckJN(False)
    Private ePathType As enumPathType
    Private mLengd As Single
    Private mNoOfSections As Integer
    Private m_Id As Integer = 0
    ''' <summary>
    ''' Encodes the bending choice as "M" when the max flag is set, otherwise as "A", including when
    ''' both flags are off. The setter makes the two flags exclusive, and any other text, such as an
    ''' empty stored value, falls back to max.
    ''' </summary>
    Private Property bending_alt() As String
        Get
            If ifBendingMax.Value Then
                Return "M"
            End If
            Return "A"
        End Get
        Set(ByVal NewValue As String)
            If NewValue = "M" Or NewValue = "A" Then
                ifBendingMax.Value = (NewValue = "M")
                ifBendingAverage.Value = (NewValue = "A")
                Exit Property
            End If
            ifBendingMax.Value = True
            ifBendingAverage.Value = False
        End Set
    End Property
    ''' <summary>
    ''' Same encoding and fallback as bending_alt, applied to the shear flags.
    ''' </summary>
    Private Property shear_alt() As String
        Get
            If ifShearMax.Value Then
                Return "M"
            End If
            Return "A"
        End Get
        Set(ByVal NewValue As String)
            If NewValue = "M" Or NewValue = "A" Then
                ifShearMax.Value = (NewValue = "M")
                ifShearAverage.Value = (NewValue = "A")
                Exit Property
            End If
            ifShearMax.Value = True
            ifShearAverage.Value = False
        End Set
    End Property
    Public Property id() As Integer
        Get
            Return m_Id
        End Get
        Set(ByVal NewValue As Integer)
            m_Id = NewValue
        End Set
    End Property
    Public Sub New(ByVal id As Integer, ByRef DimConcreteULS As clsSectionConcreteULS)
        m_Id = id
        AsBending = New clsAsBending(DimConcreteULS)
        GetSettings()
    End Sub

    ''' <summary>
    ''' The section count and length must be read first, because the AsBending calls below take them
    ''' through the NoOfSections and Lengd properties.
    ''' </summary>
    Sub GenAsBending()
        mNoOfSections = cyraDex.Construction.Geometry.path.Count(Lines.current)
        mLengd = cyraDex.Construction.Geometry.path.maxscrd(Lines.current)
        ' The module is generated once per instance: the flag is cleared afterwards, so later
        ' calls only regenerate the lists, unless the public flag is set again.
        If GenerateAsModule Then
            AsBending.GenerateAsModule(Lines)
            GenerateAsModule = False
        End If

        Me.AsBending.GenAsBending(Lines, NoOfSections, Lengd, ifBendingAverage.Value)
        Me.AsBending.GenAsActual(Lines.current, NoOfSections)
        Me.AsBending.GenAsCalcActual(Lines.current, NoOfSections)
        Me.AsBending.BendingList.Ref.Generate(Lines, NoOfSections)
        Me.AsShear.Data.Ref.Generate(Lines, NoOfSections)

    End Sub
    ''' <summary>
    ''' Keeps both shear buffers on the same resultant setting.
    ''' </summary>
    WriteOnly Property ShearResultant() As Boolean
        Set(ByVal NewValue As Boolean)
            Me.ShearBuffer.bShearResultant = NewValue
            Me.ShearBuffer_ref.bShearResultant = NewValue
        End Set
    End Property
    Public ReadOnly Property NoOfSections() As Integer
        Get
            Return mNoOfSections

        End Get
    End Property
    Public ReadOnly Property Lengd() As Single
        Get
            Return mLengd
        End Get
    End Property
    ''' <summary>
    ''' End heights are taken at the first and last section of the current line.
    ''' </summary>
    Public Function HLeft() As Single
        Return CSng(cyraDex.Construction.Geometry.path.h(Lines.current, 0))
    End Function
    Public Function HRight() As Single
        Return CSng(cyraDex.Construction.Geometry.path.h(Lines.current, NoOfSections - 1))
    End Function
    ''' <summary>
    ''' Path length plus both end heights. For example, length 10 with end heights of 0.5 each gives
    ''' 11.
    ''' </summary>
    Public Function ScaleLenght() As Single
        Return mLengd + HLeft() + HRight()
    End Function
    ''' <summary>
    ''' Uses Or rather than OrElse, so every part's Modifierad runs on each call. Lines.Modifierad
    ''' clears its flag, so short-circuiting would leave some flags set for a later call.
    ''' </summary>
    Function Modifierad() As Boolean
        Return Lines.Modifierad Or AsBending.BendingList.Modifierad() _
             Or AsShear.Data.Modifierad _
             Or ShearDimList.Modifierad

    End Function
    ''' <summary>
    ''' Writes this object's own values at index 0 under id, then has each part save under the same
    ''' id. GetIndataParam reads them back in the same order.
    ''' </summary>
    Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamText(enumInPar.ecdb_Reinforcement_rad_desc, Desc, id, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.ecdb_Reinforcement_rad_bending_alt, bending_alt, id, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.ecdb_Reinforcement_rad_shear_alt, shear_alt, id, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.ecdb_Reinforcement_rad_shear_Resultant, ifShearResultant.ValueJN, id, 0)
        Me.AsBending.SetIndataParam(id)
        Me.AsBending.BendingList.SetIndataParam(id)
        Me.AsShear.Data.SetIndataParam(id)
        Me.Lines.SetIndataParam(id)
        Me.ShearDimList.SetIndataParam(id)
    End Sub
    ''' <summary>
    ''' The Lines load ends with Update, so the current line is valid once this returns.
    ''' </summary>
    Sub GetIndataParam()
        Desc = cyraDex.InputParam.GetIndataParamText(enumInPar.ecdb_Reinforcement_rad_desc, id, 0)
        bending_alt = cyraDex.InputParam.GetIndataParamText(enumInPar.ecdb_Reinforcement_rad_bending_alt, id, 0)
        shear_alt = cyraDex.InputParam.GetIndataParamText(enumInPar.ecdb_Reinforcement_rad_shear_alt, id, 0)
        ifShearResultant.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.ecdb_Reinforcement_rad_shear_Resultant, id, 0)
        Me.AsBending.GetIndataParam(id)
        Me.AsBending.BendingList.GetIndataParam(id)
        Me.AsShear.Data.GetIndataParam(id)
        Me.Lines.GetIndataParam(id)
        Me.ShearDimList.GetIndataParam(id)
    End Sub
    ''' <summary>
    ''' The length is assigned after the one-argument call, so the value passed in is the one that
    ''' stays.
    ''' </summary>
    Sub Init(ByRef AllLines As List(Of Integer), ByRef Lengd As Single)
        Init(AllLines)
        mLengd = Lengd
    End Sub
    Sub Init(ByRef AllLines As List(Of Integer))
        ' Assigning All points all four check lists at AllLines, and Update then builds the union
        ' from it.
        Lines.All = AllLines
        Lines.Update()
        ' Adds an entry to the shared description list on every Init call.
        clsLines.desc.Add("00")
        Desc = "Path 00"
        mLengd = Lengd
        ' A single line defaults to max evaluation, and several lines default to average.
        If AllLines.Count = 1 Then
            bending_alt = "M"
            shear_alt = "M"
        Else
            bending_alt = "A"
            shear_alt = "A"

        End If
    End Sub
    ''' <summary>
    ''' Loads the four max/average flags from the user settings.
    ''' </summary>
    Private Sub GetSettings()
        ifBendingMax.Value = My.Settings.BendingMax
        ifBendingAverage.Value = My.Settings.BendingAverage
        ifShearMax.Value = My.Settings.ShearMax
        ifShearAverage.Value = My.Settings.ShearAverage
    End Sub
    ''' <summary>
    ''' Writes the four flags back to the user settings and saves them.
    ''' </summary>
    Private Sub SetSettings()
        My.Settings.BendingMax = ifBendingMax.Value
        My.Settings.BendingAverage = ifBendingAverage.Value
        My.Settings.ShearMax = ifShearMax.Value
        My.Settings.ShearAverage = ifShearAverage.Value
        My.Settings.Save()
    End Sub

End Class
