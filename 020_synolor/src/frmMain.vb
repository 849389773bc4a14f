' Main launcher window that lists engineering programs, starts them from a ListView or a toolbar,
' and shows a news page in an embedded browser. On load it reads a customer number from the
' registry, restores the saved checkbox and combo choices, builds a 32-pixel icon list for the
' ListView and a 16-pixel one for the toolbar, and fills both from ProgramList filtered by the
' combo choice. Each program's usage is stored in My.Settings.RecentPrograms as a
' "key;starts;milliseconds" string, which drives the most-used and latest-used views. Launching a
' program bumps its record and re-sorts the list. The remaining handlers open web pages or load
' dialogs, and the form's choices are saved when it closes.
Imports System.Math

Public Class frmMain
''' <summary>
''' The nine c* constants are both the ComboBox entries and the Select Case labels in SortListView
''' and MyProgramList, so their text must stay identical in all three places or a selection stops
''' matching any case.
''' </summary>
Private Const cAllprogram As String = "Alla program"
Private Const cMinaProgram As String = "Mina program"
Private Const cMestAnvandaProgram As String = "Mest använda program"
Private Const cSenastAnvandaProgram As String = "Senast använda program"
Private Const cEc1Statik As String = "ec1 Statik"
Private Const cEc2BetongKonstruktioner As String = "ec2 Betongkonstruktioner"
Private Const cEc3StalKonstruktioner As String = "ec3 Stålkonstruktioner"
Private Const cEc5TraKonstruktioner As String = "ec5 Träkonstruktioner"
Private Const cEc7Grundlaggning As String = "ec7 Grundläggning"
''' <summary>
''' Source of the program dictionaries (list, Mylist), the Lista names used for usage records, and
''' the flags that control truss icons and menu items.
''' </summary>
Public ProgramList As New clsProgramList
Private hintToolTip As New ToolTip
''' <summary>
''' These names serve both as image-list keys and as program names compared in
''' ToolStrip1_ItemClicked.
''' </summary>
Private Const sRanatruss As String = "Ranatruss"
Private Const sSWLtruss As String = "SWLtruss"
Private Const sConcreteDesignerBridge As String = "ConcreteDesignerBridge"

Private CustomerNo As String = Nothing
Private SOLSARENCustomerNo As String = "200305210"

Private wwwNews = "http://www.konstruktionsprogram.example/lopsedel.html"
Private m_WebServicePath As String = "http://www.konstruktionsprogram.example/php/"
Private m_WebMapPath As String = "http://www.konstruktionsprogram.example/map/"

    ''' <summary>
    ''' Order matters: the image list must exist before SortListView adds items that refer to its
    ''' keys, and usage records must exist before any most-used or latest-used sorting reads them.
    ''' Setting ComboBox1.SelectedIndex and chkVisa_alla_programen.Checked raises their change
    ''' events, which rebuild the list and toolbar again.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Registry läses in här
        CustomerNo = GetSetting("GarraLor", "Info", "Customer", Nothing)
        ' This hides the demo item when a customer number is stored, but the later
        ' ProgramList.OrderDemo assignment overwrites that visibility, so the final state comes
        ' from ProgramList.
        If CustomerNo <> Nothing Then
            BeställDemoToolStripMenuItem.Visible = False
        End If

        If CustomerNo = SOLSARENCustomerNo Then
            InstalleraToolStripMenuItem1.Visible = False
        End If

        Text = Application.ProductName
        hintToolTip.SetToolTip(chkVisa_alla_programen, "Visa alla programmen i verktygsfältet eller visa de du har valt i listan nedanför")

        InitializeListViewMenu()
        InitializeMenuSettings()
        SortListView(cAllprogram)

        InitializeListViewMenuComboBox()

        InitializeToolbox()
        ' Shows the news page in the embedded browser at start-up.
        WebBrowser1.Url = New Uri(wwwNews)
        ' Sizes the browser to the form immediately rather than waiting for the first Resize
        ' event.
        Form_Resize()

        BromallarMenuItem.Visible = ProgramList.BromallarMenuItem
        BeställDemoToolStripMenuItem.Visible = ProgramList.OrderDemo

        ' Restoring these saved values raises CheckedChanged and SelectedIndexChanged when they
        ' differ from the current state, so the toolbar and list are rebuilt to match.
        chkVisa_alla_programen.Checked = My.Settings.Visa_alla_programen
        ComboBox1.SelectedIndex = My.Settings.Alternativ
    End Sub

#Region "Initiering av formuläret och meny"
    Private Sub InitializeListViewMenu()
        ' Uses the 32-pixel icons. SortListView gives each item the first word of its text as the
        ' image key, so an icon appears only when that word equals one of the keys in
        ' CreateImageList.
        ListView1.SmallImageList = CreateImageList()
        ListView1.View = View.List
    End Sub
#Region "Initiering av menyn med senast använda program"
    ''' <summary>
    ''' Makes sure every name in ProgramList.Lista has a usage record. Existing records are left
    ''' untouched, so start counts survive restarts. A missing collection is created first because
    ''' the Add calls below need an instance.
    ''' </summary>
    Private Sub InitializeMenuSettings()
        If My.Settings.RecentPrograms Is Nothing Then
            My.Settings.RecentPrograms = New System.Collections.Specialized.StringCollection
        End If

        'Kolla om programmet finns i menysparfil
        'Om nej, lägg till det:
        For Each sProgram As String In ProgramList.Lista
            Dim existingItem As MenuItem = GetMenuSettingItem(sProgram)
            If existingItem Is Nothing Then
                ' Init writes a zero start count and the current time. For example, Init("X")
                ' produces "X;0;" followed by the milliseconds since 1970. A key containing ';'
                ' would break parsing, because MenuItem splits records on that character.
                My.Settings.RecentPrograms.Add(MenuItem.Init(sProgram))
            End If
        Next
    End Sub
#End Region
    Private Sub InitializeListViewMenuComboBox()
        ComboBox1.Items.Add(cAllprogram)
        ComboBox1.Items.Add(cMinaProgram)
        ComboBox1.Items.Add(cMestAnvandaProgram)
        ComboBox1.Items.Add(cSenastAnvandaProgram)
        ComboBox1.Items.Add(cEc1Statik)
        ComboBox1.Items.Add(cEc2BetongKonstruktioner)
        ComboBox1.Items.Add(cEc3StalKonstruktioner)
        ComboBox1.Items.Add(cEc5TraKonstruktioner)
        ComboBox1.Items.Add(cEc7Grundlaggning)

        ' Index 2 is cMestAnvandaProgram. Setting it raises SelectedIndexChanged, which fills the
        ' list and the toolbar.
        ComboBox1.SelectedIndex = 2
    End Sub

#End Region

    'Toolbox uppdatering
    Private Sub InitializeToolbox()
        ' The icon set depends on the current checkbox and combo state through MyProgramList, so
        ' this method has to run again whenever either of them changes.
        Dim iconList As ImageList = CreatePNGImageList()

        ToolStrip1.Items.Clear()

        ' Buttons come from the whole list when "Visa alla programen" is checked, else from Mylist,
        ' but icons are loaded only for the programs in MyProgramList().
        ' A button gets an image only when its key is in both lists.
        For Each key As KeyValuePair(Of String, String) In If(chkVisa_alla_programen.Checked, ProgramList.list, ProgramList.Mylist)
            ' The first space-separated word of the dictionary value becomes the button key. A
            ' value whose first word is caeEc201 therefore looks up the icon stored under
            ' caeEc201.
            Dim sKey As String = key.Value.Split(" "c)(0)

            Dim button As New ToolStripButton
            button.Image = iconList.Images.Item(sKey)
            ' ToolStrip1_ItemClicked relies on Name: it forms the exe name from it and matches it
            ' against the first eight characters of Lista entries.
            button.Name = sKey
            button.ToolTipText = sKey

            ToolStrip1.Items.Add(button)
        Next
    End Sub
    'Funktion, binder ihop Programnamn med Ikonnamn.

    Private Function CreatePNGImageList() As ImageList
        ' Builds 16-pixel toolbar icons. It selects by dictionary key (for example Ec201) but
        ' stores each icon under the cae-prefixed key (caeEc201), because buttons look icons up by
        ' the first word of the value. Keys with no Case add no icon.
        Dim smallImageList As New ImageList
        smallImageList.ImageSize = New Size(16, 16)

        For Each program As KeyValuePair(Of String, String) In MyProgramList()
            Select Case program.Key
                Case "Ec101"
                    smallImageList.Images.Add("caeEc101", My.Resources.Resources.ec1011)
                Case "Ec102"
                    smallImageList.Images.Add("caeEc102", My.Resources.Resources.ec1021)
                Case "Ec110"
                    smallImageList.Images.Add("caeEc110", My.Resources.Resources.ec1101)
                Case "Ec120"
                    smallImageList.Images.Add("caeEc120", My.Resources.Resources.ec1201)

                Case "Ec201"
                    smallImageList.Images.Add("caeEc201", My.Resources.Resources.ec2011)
                Case "Ec204"
                    smallImageList.Images.Add("caeEc204", My.Resources.Resources.ec2041)
                Case "Ec205"
                    smallImageList.Images.Add("caeEc205", My.Resources.Resources.ec2051)
                Case "Ec206"
                    smallImageList.Images.Add("caeEc206", My.Resources.Resources.ec2061)
                Case "Ec207"
                    smallImageList.Images.Add("caeEc207", My.Resources.Resources.ec2071)
                Case "Ec209"
                    smallImageList.Images.Add("caeEc209", My.Resources.Resources.ec2091)
                Case "Ec210"
                    smallImageList.Images.Add("caeEc210", My.Resources.Resources.ec2101)
                Case "Ec211"
                    smallImageList.Images.Add("caeEc211", My.Resources.Resources.ec2111)
                Case "Ec212"
                    smallImageList.Images.Add("caeEc212", My.Resources.Resources.ec2121)
                Case "Ec213"
                    smallImageList.Images.Add("caeEc213", My.Resources.Resources.ec2131)
                Case "Ec220"
                    smallImageList.Images.Add("caeEc220", My.Resources.Resources.ec2011)
                Case "Ec225"
                    smallImageList.Images.Add("caeEc225", My.Resources.Resources.ec2251)
                Case "Ec230"
                    smallImageList.Images.Add("caeEc230", My.Resources.Resources.ec2301)
                Case "Ec231"
                    smallImageList.Images.Add("caeEc231", My.Resources.Resources.ec2311)
                Case "Ec240"
                    smallImageList.Images.Add("caeEc240", My.Resources.Resources.ec2401)
                Case "Ec241"
                    smallImageList.Images.Add("caeEc241", My.Resources.Resources.ec2411)


                Case "Ec301"
                    smallImageList.Images.Add("caeEc301", My.Resources.Resources.ec3011)
                Case "Ec302"
                    smallImageList.Images.Add("caeEc302", My.Resources.Resources.ec3021)
                Case "Ec310"
                    smallImageList.Images.Add("caeEc310", My.Resources.Resources.ec3101)

                Case "Ec501"
                    smallImageList.Images.Add("caeEc501", My.Resources.Resources.ec5011)
                Case "Ec502"
                    smallImageList.Images.Add("caeEc502", My.Resources.Resources.ec5021)
                Case "Ec510"
                    smallImageList.Images.Add("caeEc510", My.Resources.Resources.ec5101)


                Case "Ec701"
                    smallImageList.Images.Add("caeEc701", My.Resources.Resources.ec7011)
                Case "Ec702"
                    smallImageList.Images.Add("caeEc702", My.Resources.Resources.ec7021)
                Case "Ec710"
                    smallImageList.Images.Add("caeEc710", My.Resources.Resources.ec7101)
                Case "Ec711"
                    smallImageList.Images.Add("caeEc711", My.Resources.Resources.ec7111)
                Case "Ec712"
                    smallImageList.Images.Add("caeEc712", My.Resources.Resources.ec7121)

                Case sConcreteDesignerBridge
                    smallImageList.Images.Add(sConcreteDesignerBridge, My.Resources.Resources.Brigade)
            End Select
        Next
        ' The truss icons depend only on the ProgramList flags and are added regardless of which
        ' filtered list was used above.
        If ProgramList.bRanatruss = True Then
            smallImageList.Images.Add(sRanatruss, My.Resources.Resources.RanasTruss1)
        End If

        If ProgramList.bSWLtruss = True Then
            smallImageList.Images.Add(sSWLtruss, My.Resources.Resources.SWLTruss1)
        End If

        Return smallImageList

    End Function

    ''' <summary>
    ''' Uses the same combo-to-dictionary mapping as SortListView, except that a checked
    ''' chkVisa_alla_programen overrides the combo and returns the full list.
    ''' </summary>
    Private Function MyProgramList() As Dictionary(Of String, String)
        Dim prgs As Dictionary(Of String, String)
        If chkVisa_alla_programen.Checked Then
            prgs = ProgramList.list
        Else
            Select Case ComboBox1.SelectedItem
                Case cAllprogram
                    prgs = ProgramList.list
                Case cMinaProgram
                    prgs = ProgramList.Mylist
                Case cMestAnvandaProgram
                    ' The argument 5 limits how far down the ranking the result goes.
                    prgs = MenuSortMostUsedPrograms(5)
                Case cSenastAnvandaProgram
                    prgs = MenuSortOnLatestUsedPrograms(5)
                Case cEc1Statik
                    prgs = ProgramList.MenuSortOnEc("Ec1")
                Case cEc2BetongKonstruktioner
                    prgs = ProgramList.MenuSortOnEc("Ec2")
                Case cEc3StalKonstruktioner
                    prgs = ProgramList.MenuSortOnEc("Ec3")
                Case cEc5TraKonstruktioner
                    prgs = ProgramList.MenuSortOnEc("Ec5")
                Case cEc7Grundlaggning
                    prgs = ProgramList.MenuSortOnEc("Ec7")
            End Select

        End If
        Return prgs

    End Function

    ''' <summary>
    ''' The 32-pixel icon set for the ListView holds every known program icon unconditionally, apart
    ''' from the two truss icons, which depend on the ProgramList flags. Its keys match those of the
    ''' toolbar set.
    ''' </summary>
    Private Function CreateImageList() As ImageList
        Dim ImageList1 As New ImageList

        ImageList1.ImageSize = New Size(32, 32)
        ImageList1.Images.Add("caeEc101", My.Resources.Resources.ec101)
        ImageList1.Images.Add("caeEc102", My.Resources.Resources.ec102)
        ImageList1.Images.Add("caeEc110", My.Resources.Resources.ec110)
        ImageList1.Images.Add("caeEc120", My.Resources.Resources.ec120)

        ImageList1.Images.Add("caeEc201", My.Resources.Resources.ec201)
        ImageList1.Images.Add("caeEc204", My.Resources.Resources.ec204)
        ImageList1.Images.Add("caeEc205", My.Resources.Resources.ec205)
        ImageList1.Images.Add("caeEc206", My.Resources.Resources.ec206)
        ImageList1.Images.Add("caeEc207", My.Resources.Resources.ec207)
        ImageList1.Images.Add("caeEc209", My.Resources.Resources.ec209)
        ImageList1.Images.Add("caeEc210", My.Resources.Resources.ec210)
        ImageList1.Images.Add("caeEc211", My.Resources.Resources.ec211)
        ImageList1.Images.Add("caeEc212", My.Resources.Resources.ec212)
        ImageList1.Images.Add("caeEc213", My.Resources.Resources.ec213)
        ImageList1.Images.Add("caeEc220", My.Resources.Resources.ec201)
        ImageList1.Images.Add("caeEc225", My.Resources.Resources.ec225)
        ImageList1.Images.Add("caeEc230", My.Resources.Resources.ec230)
        ImageList1.Images.Add("caeEc231", My.Resources.Resources.ec231)
        ImageList1.Images.Add("caeEc240", My.Resources.Resources.ec240)
        ImageList1.Images.Add("caeEc241", My.Resources.Resources.ec241)

        ImageList1.Images.Add("caeEc301", My.Resources.Resources.ec301)
        ImageList1.Images.Add("caeEc302", My.Resources.Resources.ec302)
        ImageList1.Images.Add("caeEc310", My.Resources.Resources.ec310)

        ImageList1.Images.Add("caeEc501", My.Resources.Resources.ec501)
        ImageList1.Images.Add("caeEc502", My.Resources.Resources.ec502)
        ImageList1.Images.Add("caeEc510", My.Resources.Resources.ec510)

        ImageList1.Images.Add("caeEc701", My.Resources.Resources.ec701)
        ImageList1.Images.Add("caeEc702", My.Resources.Resources.ec702)
        ImageList1.Images.Add("caeEc710", My.Resources.Resources.ec710)
        ImageList1.Images.Add("caeEc711", My.Resources.Resources.ec711)
        ImageList1.Images.Add("caeEc712", My.Resources.Resources.ec712)

        ImageList1.Images.Add(sConcreteDesignerBridge, My.Resources.Resources.Brigade)

        If ProgramList.bRanatruss = True Then
            ImageList1.Images.Add(sRanatruss, My.Resources.Resources.RanasTruss)
        End If
        If ProgramList.bSWLtruss = True Then
            ImageList1.Images.Add(sSWLtruss, My.Resources.Resources.SWLTruss)
        End If


        Return ImageList1
    End Function
#Region "Sorterar programmen den ListView:en som MENY"
    ''' <summary>
    ''' Rebuilds the ListView from the dictionary chosen by the combo text. A string matching no
    ''' Case leaves filteredProgram empty, so the list ends up cleared and blank.
    ''' </summary>
    Private Sub SortListView(sort As String)
        Dim filteredProgram As New Dictionary(Of String, String)
        Select Case sort
            Case cAllprogram
                filteredProgram = ProgramList.list
            Case cMinaProgram
                filteredProgram = ProgramList.Mylist
            Case cMestAnvandaProgram
                filteredProgram = MenuSortMostUsedPrograms(5)
            Case cSenastAnvandaProgram
                filteredProgram = MenuSortOnLatestUsedPrograms(5)
            Case cEc1Statik
                filteredProgram = ProgramList.MenuSortOnEc("Ec1")
            Case cEc2BetongKonstruktioner
                filteredProgram = ProgramList.MenuSortOnEc("Ec2")
            Case cEc3StalKonstruktioner
                filteredProgram = ProgramList.MenuSortOnEc("Ec3")
            Case cEc5TraKonstruktioner
                filteredProgram = ProgramList.MenuSortOnEc("Ec5")
            Case cEc7Grundlaggning
                filteredProgram = ProgramList.MenuSortOnEc("Ec7")
        End Select
        ListView1.Clear()
        For Each program As KeyValuePair(Of String, String) In filteredProgram
            ' The full value is the displayed text, and its first word is the image key. A value
            ' whose first word is caeEc701, for example, shows the ec701 icon.
            ListView1.Items.Add(program.Value, program.Value.Split(" "c)(0))
        Next
    End Sub
#End Region

#Region "Inställningar för senast använda program"
    Private Sub ResetMenuSettings()
        Dim pairs As System.Collections.Specialized.StringCollection = My.Settings.RecentPrograms

        pairs.Clear()

        InitializeMenuSettings()
    End Sub

    ''' <summary>
    ''' StringCollection holds plain strings, and GetMenuSettingItem returns a parsed copy, so
    ''' changing that copy would not change what is stored. The old string is therefore removed by
    ''' its exact text and a rebuilt one is appended. If programText has no record, item is Nothing
    ''' and the first member access throws.
    ''' </summary>
    Private Sub UpdateMenuSetting(programText As String)
        Dim item As MenuItem = GetMenuSettingItem(programText)

        Dim newItem As New MenuItem(item.GetMenuItem)
        newItem.NumStarts = item.NumStarts + 1
        ' This is the number of milliseconds from 1970 to the local current time. The Double
        ' result is converted implicitly when it is stored in the ULong field.
        newItem.UsedDate = (DateTime.Now - New DateTime(1970, 1, 1)).TotalMilliseconds

        My.Settings.RecentPrograms.Remove(item.GetMenuItem)
        My.Settings.RecentPrograms.Add(newItem.GetMenuItem)
    End Sub

    ''' <summary>
    ''' Parses every stored record in collection order. A string without three ';'-separated parts
    ''' makes the MenuItem constructor throw.
    ''' </summary>
    Private Function GetMenuItems() As List(Of MenuItem)
        Dim items As New List(Of MenuItem)

        Dim it As System.Collections.Specialized.StringEnumerator = My.Settings.RecentPrograms.GetEnumerator

        Do While it.MoveNext
            items.Add(New MenuItem(it.Current))
        Loop

        Return items
    End Function

#Region "Sortering av program"

    ''' <summary>
    ''' Only programs started at least once are ranked, and those are sorted by start count, highest
    ''' first. If no program has been started, Mylist is returned instead. Each entry's dictionary
    ''' key comes from clsProgramList.ProgramId, and its value is the record key.
    ''' </summary>
    Private Function MenuSortMostUsedPrograms(Optional numLatest As Integer = Int32.MaxValue) As Dictionary(Of String, String)
        Dim sortKeys As New List(Of structSortKey)()

        Dim it As System.Collections.Specialized.StringEnumerator = My.Settings.RecentPrograms.GetEnumerator
        Dim value As String
        Dim item As MenuItem
        Dim sortKey As structSortKey
        Do While it.MoveNext
            value = CType(it.Current, String)
            item = New MenuItem(value)

            If item.NumStarts > 0 Then
                sortKey = New structSortKey
                sortKey.NumStarts = item.NumStarts
                sortKey.Key = item.Key

                sortKeys.Add(sortKey)
            End If
        Loop

        If sortKeys.Count > 0 Then
            ' List.Sort is not stable, so programs with equal start counts can come out in any
            ' relative order.
            sortKeys.Sort(AddressOf Compare)

            Dim programs As New Dictionary(Of String, String)

            'Sparar de 5 senaste i dictionaryn
            Dim i = 0
            For Each key In sortKeys
                programs.Add(clsProgramList.ProgramId(key.Key), key.Key)
                If i > numLatest Then
                    Exit For
                End If
                i += 1
            Next

            Return programs
        Else
            Return ProgramList.Mylist
        End If
    End Function

#End Region

    Private Structure structSortKey
        Dim NumStarts As Integer
        Dim Key As String
    End Structure

    ''' <summary>
    ''' Orders records by start count in descending order. For example, a=3 and b=1 returns -1,
    ''' which puts a before b. Equal counts return 0.
    ''' </summary>
    Private Function Compare(a As structSortKey, b As structSortKey) As Integer
        If a.NumStarts = b.NumStarts Then
            Return 0
        Else
            If a.NumStarts < b.NumStarts Then
                Return 1
            Else
                Return -1
            End If
        End If
    End Function

#Region "MENYSORTERING"
    'Sortera program enligt senast använda
    Private Function MenuSortOnLatestUsedPrograms(Optional numLatest As Integer = Int32.MaxValue) As Dictionary(Of String, String)
        Dim pairs As New System.Collections.Generic.List(Of MenuItem)

        'Spara dictionaryn är ej valbar i settings. Skapa egen klass med struktur, omvandla till lgisat och sortera på senast använd datumet.
        'Spara denna senaste sorterad använda lista.

        pairs = GetMenuItems()

        ' All records are ranked here, including programs never started. Their UsedDate is the
        ' time Init created the record, so new records compete on creation time. Order By is
        ' stable, so equal times keep their stored order.
        Dim sortPairs As List(Of MenuItem) = (From pair As MenuItem In pairs Order By pair.UsedDate Descending).ToList()

        Dim programs As New Dictionary(Of String, String)

        'Sparar de 5 senaste i dictionaryn
        For ix As Integer = 0 To Math.Min(numLatest, sortPairs.Count - 1)
            programs.Add(clsProgramList.ProgramId(sortPairs(ix).Key), sortPairs(ix).Key)
        Next

        Return programs
    End Function
    'Returnerar en lista med produkter som matchar parametern. Listan sorteras i ABC ordning.
    Private Function MenuSortOnEc(ec As String) As List(Of String)
        Dim pairs As New System.Collections.Generic.List(Of MenuItem)
        Dim sortedPrograms As New List(Of String)

        pairs = GetMenuItems()

        For Each pair As MenuItem In pairs
            If pair.Key.StartsWith(ec) Then
                sortedPrograms.Add(pair.Key)
            End If
        Next

        sortedPrograms.Sort()

        Return sortedPrograms
    End Function
#End Region
    ''' <summary>
    ''' One usage record, stored in settings as "Key;NumStarts;UsedDate". For example, "X;3;123456"
    ''' parses to Key X, 3 starts and UsedDate 123456. The numeric fields are filled by VB's
    ''' implicit conversion from string.
    ''' </summary>
    Class MenuItem
        Public Key As String
        Public NumStarts As Integer
        Public UsedDate As ULong
        Public Sub New(item As String)
            Dim items As String() = item.Split(";"c)

            Key = items(0)
            NumStarts = items(1)
            UsedDate = items(2)
        End Sub

        ''' <summary>
        ''' The inverse of the constructor. Because no return type is declared, the string is
        ''' returned as Object.
        ''' </summary>
        Public Function GetMenuItem()
            Return Key & ";" & NumStarts & ";" & UsedDate
        End Function

        Public Shared Function Init(key As String) As String
            Return key & ";" & 0 & ";" & Math.Round((DateTime.Now - New DateTime(1970, 1, 1)).TotalMilliseconds)
        End Function

        ''' <summary>
        ''' Returns the text before the first space, which callers use as the exe file name.
        ''' </summary>
        Public Shared Function GetProgramName(program As String)
            Return program.Split(" "c)(0)
        End Function
    End Class

    ''' <summary>
    ''' A linear scan that returns a freshly parsed copy of the first record whose key matches
    ''' exactly, or Nothing when none matches.
    ''' </summary>
    Private Function GetMenuSettingItem(key As String) As MenuItem
        Dim it As System.Collections.Specialized.StringEnumerator = My.Settings.RecentPrograms.GetEnumerator

        Do While it.MoveNext
            Dim item As New MenuItem(it.Current)
            If item.Key = key Then
                Return item
            End If
        Loop

        Return Nothing
    End Function
#End Region
    Private Sub snowMapLink_Click(sender As Object, e As EventArgs) Handles snowMapLink.Click
        ' Process.Start with a URL opens it in the system's default browser. The following link
        ' handlers do the same with other pages.
        System.Diagnostics.Process.Start(m_WebMapPath & "snow.html")
    End Sub

    Private Sub windMapLink_Click(sender As Object, e As EventArgs) Handles windMapLink.Click
        System.Diagnostics.Process.Start(m_WebMapPath & "wind.html")
    End Sub

    Private Sub Eks10Link_Click(sender As Object, e As EventArgs) Handles Eks10Link.Click
        System.Diagnostics.Process.Start(m_WebServicePath & "linklabel.php?app=eks")
    End Sub

#Region "startar program och updaterar menyinställningar"
    ''' <summary>
    ''' Starts the exe named after the first word of the item text from the application folder. A
    ''' Shell failure only shows a message, and the use is recorded afterwards whether or not the
    ''' start succeeded.
    ''' </summary>
    Private Sub ListView1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick
        'Kör det selektade programmet

        If ListView1.SelectedIndices.Count > 0 Then
            Dim selectedItems = ListView1.SelectedItems(0)

            Dim program As String = IO.Path.Combine(Application.StartupPath, MenuItem.GetProgramName(selectedItems.Text) + ".exe")

            Try
                Shell(program, AppWinStyle.NormalFocus)
            Catch ex As Exception
                MsgBox("Kunde inte starta programmet " & MenuItem.GetProgramName(selectedItems.Text), vbCritical)
            End Try
            ' The item text must equal a stored record key, or UpdateMenuSetting fails on the
            ' missing record.
            UpdateMenuSetting(selectedItems.Text)

            ' Re-sorting lets the most-used and latest-used views reflect this start at once.
            SortListView(ComboBox1.SelectedItem)
        End If
    End Sub
#End Region
    ''' <summary>
    ''' The toolbar is rebuilt here too because its icon set follows the combo selection through
    ''' MyProgramList.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        SortListView(ComboBox1.SelectedItem)
        InitializeToolbox()
    End Sub
    Private Sub InstalleraToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles InstalleraToolStripMenuItem1.Click
        System.Diagnostics.Process.Start("http://www.konstruktionsprogram.example/install.html")
    End Sub

    Private Sub OrogramförteckningToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrogramförteckningToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.konstruktionsprogram.example/products.html")
    End Sub

    Private Sub ArkivToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ArkivToolStripMenuItem.Click
        WebBrowser1.Url = New Uri(wwwNews)
    End Sub

    Private Sub KartorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tempMaxMapLink.Click
        System.Diagnostics.Process.Start(m_WebMapPath & "tempmax.html")
    End Sub

    Private Sub KartaMedMintemperaturToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles tempMinMapLink.Click
        System.Diagnostics.Process.Start(m_WebMapPath & "tempmin.html")
    End Sub

    Private Sub eurokoderfaq_Click(sender As Object, e As EventArgs) Handles eurokoderfaq.Click
        System.Diagnostics.Process.Start(m_WebServicePath & "linklabel.php?app=eurokoderfaq")
    End Sub

    Private Sub wwwgarralor_Click(sender As Object, e As EventArgs) Handles wwwgarralor.Click
        System.Diagnostics.Process.Start("http://www.konstruktionsprogram.example")
    End Sub

    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Form_Resize()
    End Sub

    ''' <summary>
    ''' The browser fills the form height less 85 pixels and the width beside Panel1 less 20. For
    ''' example, an 800×600 form with a 200-pixel panel gives a 580×515 browser.
    ''' </summary>
    Private Sub Form_Resize()
        WebBrowser1.Height = Me.Height - 85
        WebBrowser1.Width = Me.Width - Panel1.Width - 20
    End Sub

    Private Sub FormfaktorerMultipleTakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FormfaktorerMultipleTakToolStripMenuItem.Click
        ' Passes this form and a new dialog instance to basCyraDex.cyraDex.frm.ShowDlg. The other
        ' dialog menu handlers follow the same pattern.
        basCyraDex.cyraDex.frm.ShowDlg(Me, New dlgSnowMultipleTak)
    End Sub

    Private Sub HinderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HinderToolStripMenuItem.Click
        basCyraDex.cyraDex.frm.ShowDlg(Me, New dlgSnowBarrier)
    End Sub

    Private Sub FickorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FickorToolStripMenuItem.Click
        basCyraDex.cyraDex.frm.ShowDlg(Me, New dlgSnowPockets)
    End Sub

    Private Sub Vind1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Vind1ToolStripMenuItem.Click
        basCyraDex.cyraDex.frm.ShowDlg(Me, New dlgWindLoad)
    End Sub

    Private Sub Vind2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Vind2ToolStripMenuItem.Click
        basCyraDex.cyraDex.frm.ShowDlg(Me, New dlgWindSecondDlg)
    End Sub

    Private Sub BeställDemoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeställDemoToolStripMenuItem.Click
        WebBrowser1.Url = New Uri("http://www.konstruktionsprogram.example/caeappdemo.html")
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        ' The button Name holds the first word of the program value, so it is also the exe name.
        Dim program As String = IO.Path.Combine(Application.StartupPath, MenuItem.GetProgramName(e.ClickedItem.Name) + ".exe")
        Try
            Shell(program, AppWinStyle.NormalFocus)
        Catch ex As Exception
            MsgBox("Kunde inte starta programmet " & MenuItem.GetProgramName(e.ClickedItem.Name), vbCritical)
        End Try
        ' Usage is recorded on the first Lista entry whose first eight characters equal the button
        ' name. A button named caeEc201, which is eight characters long, matches an entry
        ' beginning with caeEc201.
        For Each sProgram In ProgramList.Lista
            If sProgram.Substring(0, 8) = e.ClickedItem.Name Then
                UpdateMenuSetting(sProgram)
                Exit For
            ElseIf sProgram = sRanatruss Or sProgram = sSWLtruss Then
                UpdateMenuSetting(sProgram)
                Exit For
            End If
        Next

        SortListView(ComboBox1.SelectedItem)
    End Sub

    Private Sub BromallarMenuItem_Click(sender As Object, e As EventArgs) Handles BromallarMenuItem.Click
        WebBrowser1.Url = New Uri("http://www.konstruktionsprogram.example/bromallar/index.html")
    End Sub

    Private Sub YouTube_Click(sender As Object, e As EventArgs) Handles YouTube.Click
        ' A local copy of the instruction videos is preferred. The web page is opened only when
        ' the local index file is missing.
        Dim MyPath As String = Application.StartupPath & "\instruktionsfilmer\index.html"

        If My.Computer.FileSystem.FileExists(MyPath) Then
            System.Diagnostics.Process.Start("IExplore.exe", MyPath)
        Else
            System.Diagnostics.Process.Start("http://www.konstruktionsprogram.example/instructionVideos.html")
        End If
    End Sub

    Private Sub FormfaktörFörSadeltakToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FormfaktorSadeltakToolStripMenuItem.Click
        basCyraDex.cyraDex.frm.ShowDlg(Me, New dlgFormFactorSadeltack)
    End Sub

    ''' <summary>
    ''' Only the toolbar depends on this checkbox. The ListView follows the combo alone.
    ''' </summary>
    Private Sub chkVisa_alla_programen_CheckedChanged(sender As Object, e As EventArgs) Handles chkVisa_alla_programen.CheckedChanged
        InitializeToolbox()
    End Sub

    ''' <summary>
    ''' Saves the checkbox, combo index and all usage records changed this session. In this form,
    ''' usage updates exist only in memory until this Save call.
    ''' </summary>
    Private Sub frmMain_Closed(sender As Object, e As EventArgs) Handles MyBase.Closed
        My.Settings.Visa_alla_programen = chkVisa_alla_programen.Checked
        My.Settings.Alternativ = ComboBox1.SelectedIndex
        My.Settings.Save()
    End Sub

    Private Sub Licenshantering_Click(sender As Object, e As EventArgs) Handles mnuLicenshantering.Click
        basCyraDex.cyraDex.frm.ShowDlg(Me, New dlgLicenseForm())
    End Sub
End Class
