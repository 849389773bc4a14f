''' <summary>
''' Builds the catalogue of calculation programs for the menu, keyed by program id with a menu text
''' as value, and works out which of them are licensed. The constructor fills list with the fixed
''' programs. It adds the two truss programs only when their licence settings exist, and always adds
''' ConcreteDesignerBridge. It then calls GreateMyList to copy the licensed entries into Mylist and
''' set the two menu flags. Lista, desc and MenuSortOnEc read list, and ProgramId maps a menu text
''' back to its key.
''' </summary>
Public Class clsProgramList
    ' Vad har vi licens till
    Private Const sRanatruss = "Ranatruss"
    Private Const sSWLtruss = "SWLtruss"
    ' list<MenuName, program.exe>
    Public sConcreteDesignerBridge = "ConcreteDesignerBridge"
    Public bRanatruss As Boolean = False
    Public bSWLtruss As Boolean = False
    Public list As New Dictionary(Of String, String)
    Public Mylist As New Dictionary(Of String, String)
    Public BromallarMenuItem As Boolean
    Public OrderDemo As Boolean ' om Hemsidan ska beställa demonstation

    Public Sub New()
        ' Nothing compares equal to an empty string in Visual Basic, so this is True only when a
        ' non-empty licence value is stored for the program.
        bRanatruss = GetSetting(sRanatruss, "Licens", "Licens", "") <> Nothing
        bSWLtruss = GetSetting(sSWLtruss, "Licens", "Licens", "") <> Nothing
        list.Add("Ec101", "caeEc101 Lastnedräkning")
        list.Add("Ec102", "caeEc102 Lastkombinering grundläggning")
        list.Add("Ec110", "caeEc110 Kontinuerlig balk statik")
        list.Add("Ec120", "caeEc120 Ramprogram")
        list.Add("Ec201", "caeEc201 Armering tvärsnitt")
        list.Add("Ec204", "caeEc204 Sprickvidd")
        list.Add("Ec205", "caeEc205 Stadium I och II")
        list.Add("Ec206", "caeEc206 Armering brott- och bruksgränstillstånd")
        list.Add("Ec207", "caeEc207 Skjuvdimensionering")
        list.Add("Ec209", "caeEc209 Pelartopp")
        list.Add("Ec210", "caeEc210 ConcreteDesigner beam")
        list.Add("Ec211", "caeEc211 Balk betong")
        list.Add("Ec212", "caeEc212 Hög balk")
        list.Add("Ec213", "caeEc213 Strut and tie")
        list.Add("Ec220", "caeEc220 Pelare betong")
        list.Add("Ec225", "caeEc225 Skev böjning")
        list.Add("Ec230", "caeEc230 Genomstansning")
        list.Add("Ec231", "caeEc231 Pelardäck")
        list.Add("Ec240", "caeEc240 Grundplatta betong")
        list.Add("Ec241", "caeEc241 Pålfundament")
        list.Add("Ec301", "caeEc301 Snittkontroll stål")
        list.Add("Ec302", "caeEc302 Pelare stål")
        list.Add("Ec310", "caeEc310 Balk stål")
        list.Add("Ec501", "caeEc501 Snittkontroll trä")
        list.Add("Ec502", "caeEc502 Pelare trä")
        list.Add("Ec510", "caeEc510 Balk trä")
        list.Add("Ec701", "caeEc701 Rymdpålgrupp")
        list.Add("Ec702", "caeEc702 Rymdpålgrupp lastkombinering")
        list.Add("Ec710", "caeEc710 Vinkelstödmur")
        list.Add("Ec711", "caeEc711 Vinge")
        list.Add("Ec712", "caeEc712 Plattgrundläggning")
        If bRanatruss Then
            list.Add(sRanatruss, sRanatruss)
        End If
        If bSWLtruss Then
            list.Add(sSWLtruss, sSWLtruss)
        End If
        list.Add(CStr(sConcreteDesignerBridge), CStr(sConcreteDesignerBridge))
        GreateMyList()
    End Sub
    Public Function Lista() As List(Of String)
        Dim MenuItem As New List(Of String)
        For Each pair As KeyValuePair(Of String, String) In list
            MenuItem.Add(pair.Value)
        Next pair
        Return MenuItem

    End Function
    ''' <summary>
    ''' Falls back to the id itself: desc("Ec210") gives "caeEc210 ConcreteDesigner beam", but an
    ''' unknown "Ec999" comes back as "Ec999".
    ''' </summary>
    Public Function desc(rowid As String) As String
        If list.ContainsKey(rowid) Then
            Return list(rowid)
        Else
            Return rowid
        End If
    End Function
    Sub GreateMyList()
        For Each pair As KeyValuePair(Of String, String) In list
            Try
                If GetSetting(pair.Key, "Licens", "Licens", "") <> Nothing Then
                    Mylist.Add(pair.Key, pair.Value)
                End If
            Catch exc As ArgumentException
                Debug.Print("MenuSortOnAllProgram " + pair.Value + exc.Message)
            End Try
        Next
        BromallarMenuItem = Mylist.ContainsKey("Ec712")
        ' True when no program at all is licensed.
        OrderDemo = Mylist.Count = 0
    End Sub

    Public Function MenuSortOnEc(SortKey As String) As Dictionary(Of String, String)
        Dim NewList As New Dictionary(Of String, String)
        For Each pair As KeyValuePair(Of String, String) In list
            ' Prefix match ignoring case: "ec2" and "Ec2" both return the 16 entries Ec201 to
            ' Ec241.
            If pair.Key.StartsWith(SortKey, StringComparison.InvariantCultureIgnoreCase) Then
                NewList.Add(pair.Key, pair.Value)
            End If
        Next
        Return NewList
    End Function

    Public Shared Function ProgramId(program As String)
        ' Takes the text before the first space and removes every "cae", so "caeEc201 Armering
        ' tvärsnitt" becomes "Ec201", the key used in list.
        Dim strName As String = program.Split(" "c)(0)
        Return strName.Replace("cae", "")
    End Function
End Class
