' Lets the user pick the file that loads a construction: input files from one folder become root
' nodes with their referenced result file as child, and up to ten other result files from a second
' folder sit under a Default root. Make_Tree builds the tree from the two folder paths, which come
' from settings, the text boxes or folder browsers, and every path change rebuilds it.
' Right-click, double-click, the context menu and drag-and-drop all route to OKButton_Click.
' OKButton_Click reads the selected node's Name, whether the node has a parent, and whether a drop
' has happened, to choose which cyraDex loader to call. Option check boxes are copied to shared
' static flags on OK, and Cancel or closing clears the brigade file name.
Option Explicit On 
imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms
Imports System.Xml
Imports System.Drawing
Imports System.Runtime.InteropServices

''' <summary>
''' Lists input files and up to ten recent result files under "Default", and applies the chosen file
''' and options to cyraDex.Construction. Tree node keys (Name) are full file paths, except the
''' "Default" root.
''' </summary>
Public Class dlgLasSnittkrafter
    Inherits Form

    ''' <summary>
    ''' Which menu the next context-menu opening should build; set by fileTree_NodeMouseClick and
    ''' read by fileTreeContextMenuStrip_Opening.
    ''' </summary>
    Private Enum enumContextMenuStrip
        eInputFile
        eSectionForcesFile
        eDefaultInputFiles
    End Enum

    ''' <summary>
    ''' Win32 SendMessage with integer arguments, used only to scroll the tree while dragging near
    ''' its edges.
    ''' </summary>
    <DllImport("user32", EntryPoint:="SendMessageA", ExactSpelling:=True, SetLastError:=True,
    CharSet:=CharSet.Ansi)>
    Private Shared Function SendMessage(ByVal hwnd As IntPtr,
    ByVal wMsg As Integer,
    ByVal wParam As Integer,
    ByVal lParam As Integer) _
        As Integer
    End Function
    ''' <summary>
    ''' Shared by both check-box tips, whose text depends on the current language.
    ''' </summary>
    Dim ToolTipText As New ToolTip
    ''' <summary>
    ''' Folder searched for result files; Load falls back to the working directory when the setting
    ''' is empty.
    ''' </summary>
    Dim SectionForcesPath As String = Nothing
    ''' <summary>
    ''' Folder searched for input files, with the same working-directory fallback as
    ''' SectionForcesPath.
    ''' </summary>
    Dim InputFilesPath As String = Nothing
    Dim SectionForcesFiles As New List(Of String)
    Dim SectionFile As String
    ''' <summary>
    ''' Display names of input files; Make_Tree appends to it and never clears it, so it grows on
    ''' every rebuild.
    ''' </summary>
    Dim InputFiles As New List(Of String)
    ''' <summary>
    ''' Set to True by a drop and cleared when the tree is rebuilt. After a drop, OK treats a root
    ''' node with children as an input spec plus its first child.
    ''' </summary>
    Dim m_newSectionForcesFile As Boolean = False
    ''' <summary>
    ''' Only set in Load, from the brigade file name already held by the construction.
    ''' </summary>
    Dim m_readFile As FileInfo
    Dim fileTreeImageList As New ImageList
    ''' <summary>
    ''' Written on right-click before the menu opens, so Opening knows what kind of node was
    ''' clicked.
    ''' </summary>
    Dim m_contextMenuStrip As enumContextMenuStrip
    ''' <summary>
    ''' Key of the Default root node. Handlers test node Name against this, and cyraDex.Info.FilePath
    ''' is set to it for result files.
    ''' </summary>
    Private Const defaultText = "Default"
    ''' <summary>
    ''' Display text of the Default root; its key is defaultText.
    ''' </summary>
    Private Const defaultInputFile = "Default input file"
    ''' <summary>
    ''' Caps how many result files appear under Default; the newest by sort key are kept.
    ''' </summary>
    Private Const numberOfSectionForcesFiles As Integer = 10

    ''' <summary>
    ''' Fills tips, paths and options from settings and shared state, then builds the tree last so
    ''' it sees the final paths.
    ''' </summary>
    Private Sub dlgLasSnittkrafter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            ToolTipText.SetToolTip(chkNollstall, "Användar vid beräkning av armering i tvärgående riktning, eftersom det kan finnas momenttoppar")
            ToolTipText.SetToolTip(chkStodMomentAvrundning, "Programmet genererar momentavrundning för alla upplag")
        Else
            ToolTipText.SetToolTip(chkNollstall, "Useful when you calculate reinforcment in the transverse direction, as there may be moments peaks")
            ToolTipText.SetToolTip(chkStodMomentAvrundning, "The program generates moment smoothing for all support")
        End If

        SectionForcesPath = My.Settings.SectionForcesPath
        InputFilesPath = My.Settings.InputFilesPath
        edtSectionFile.Text = cyraDex.Construction.SectionPath
        ' An empty setting compares equal to Nothing in Visual Basic, so both unset and blank
        ' paths fall back to the working directory.
        If SectionForcesPath = Nothing Then SectionForcesPath = Directory.GetCurrentDirectory()
        If InputFilesPath = Nothing Then InputFilesPath = Directory.GetCurrentDirectory()
        ' A brigade file already loaded overrides the saved result folder, and the folder is
        ' persisted so the next run starts there too.
        If cyraDex.Construction.ReadBrigadeFile.FileName <> Nothing Then
            m_readFile = New FileInfo(cyraDex.Construction.ReadBrigadeFile.FileName)
            SectionForcesPath = m_readFile.DirectoryName
            My.Settings.SectionForcesPath = SectionForcesPath
            My.Settings.Save()
        End If
        edtSectionForcesFiles.Text = SectionForcesPath
        edtInputFiles.Text = InputFilesPath
        chkStoreEnvelopes.Checked = clsSectionForce_bas.StoreEnvelopes
        chkDoubleSectionsAtSupport.Checked = clsPathGeometry_bas.DoubleSectionsAtSupport
        Make_Tree()
    End Sub

    ''' <summary>
    ''' Runs after Load, so this check box always starts unchecked whatever the designer set.
    ''' </summary>
    Private Sub dlgLasSnittkrafter_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        chkStodMomentAvrundning.Checked = False
    End Sub

    ''' <summary>
    ''' Chooses a loader from the selected node: a child node is a result file loaded under the
    ''' Default path; a root with children after a drop loads the root as an input spec and its
    ''' first child as parameters; anything else loads the root as a standard input file.
    ''' </summary>
    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click

        Dim bOK As Boolean = True

        If IsNothing(FileTree.SelectedNode) Then
            MsgBox("You must choose a file!", MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Node keys are full file paths, except the Default root whose key is "Default".
        Dim SelectedFile As String = FileTree.SelectedNode.Name

        ' Overwritten with defaultText in the child-node branch, so only root selections keep the
        ' real path.
        cyraDex.Info.FilePath = SelectedFile
        ' Options are copied into shared static flags before loading, so the loaders below see
        ' them.
        clsSectionForce_bas.StoreEnvelopes = chkStoreEnvelopes.Checked
        clsPathGeometry_bas.DoubleSectionsAtSupport = chkDoubleSectionsAtSupport.Checked
        Me.Cursor = Cursors.WaitCursor
        If Not IsNothing(FileTree.SelectedNode.Parent) Then
            cyraDex.Info.FilePath = defaultText

            cyraDex.Construction.GetResultFile(SelectedFile)

        ElseIf m_newSectionForcesFile = True AndAlso FileTree.SelectedNode.Nodes.Count > 0 Then
            cyraDex.GetInputDataSpec(SelectedFile)
            ' Nodes(0) is the first child; after a drop, fileTree_DragDrop puts the dropped file
            ' there.
            cyraDex.Construction.GetIndataParam(FileTree.SelectedNode.Nodes(0).Name)
        Else
            cyraDex.GetInputDataStd(SelectedFile)
        End If

        Me.Cursor = Cursors.Default

        ' Close dialog box if everything was ok
        If bOK Then
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Clearing the file name makes the next Load keep the saved result folder instead of a
    ''' previous file's folder.
    ''' </summary>
    Private Sub buttonCancel_Click(sender As Object, e As EventArgs) Handles buttonCancel.Click
        cyraDex.Construction.ReadBrigadeFile.FileName = Nothing
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Only a user close clears the brigade file name and hides the form; closes for other reasons
    ''' are left alone.
    ''' </summary>
    Private Sub me_formClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            cyraDex.Construction.ReadBrigadeFile.FileName = Nothing
            Me.Hide()
        End If
    End Sub

    Private Sub fileTree_AfterSelect(sender As Object, e As EventArgs) Handles FileTree.AfterSelect
        EnableButtons()
    End Sub

    ''' <summary>
    ''' Both controls are disabled first, then enabled again only when a node is selected.
    ''' </summary>
    Private Sub EnableButtons()
        Frame1.Enabled = False
        OKButton.Enabled = False
        If FileTree.SelectedNode Is Nothing Then
            Frame1.Enabled = False
            OKButton.Enabled = False
        Else
            Frame1.Enabled = True
            OKButton.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the text between the last backslash and the first dot, e.g. "C:\runs\bridge.v2.xml"
    ''' gives "bridge".
    ''' </summary>
    Private Function GetFilenameFromPath(path As String) As String
        Dim filename() As String = path.Split(CChar("\"))
        Dim filenameWithoutExtension() As String = filename(filename.Length - 1).Split(CChar("."))
        Return filenameWithoutExtension(0)
    End Function

    ''' <summary>
    ''' Rebuilds the whole tree: input files with their referenced result file first, then the
    ''' Default root with the newest result files not already referenced. Each search sits in its
    ''' own Try, so a failure in one still lets the other part run.
    ''' </summary>
    Private Sub Make_Tree()
        fileTreeImageList.Images.Add("brigade", My.Resources.Brigade)
        fileTreeImageList.Images.Add("folder_open", My.Resources.Folder_6221)
        fileTreeImageList.Images.Add("folder_closed", My.Resources.Folder_6222)
        FileTree.ImageList = fileTreeImageList

        FileTree.AllowDrop = True

        ' The tree is hidden while it is rebuilt and shown and expanded at the end.
        FileTree.Visible = False
        FileTree.ShowPlusMinus = True
        FileTree.ShowRootLines = True
        FileTree.HideSelection = False
        FileTree.ShowNodeToolTips = True

        FileTree.Nodes.Clear()
        ' A rebuild discards any dropped arrangement, so OK goes back to the standard path until
        ' the next drop.
        m_newSectionForcesFile = False

        ' Result paths referenced by input files; the Default list below skips these.
        Dim Files As New List(Of String)

        '======================================================================
        ' Loop through all folders and add all o them that is necessary (with
        ' files in them) to the tree
        '======================================================================
        Try
            ' Input files are top-level *.xml files whose text contains the application's assembly
            ' name, matched ignoring case.
            Dim InputFilesFiles As Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.FindInFiles(InputFilesPath, My.Application.Info.AssemblyName, True, FileIO.SearchOption.SearchTopLevelOnly, New String() {"*.xml"})
            For Each InputFile As String In InputFilesFiles
                If InputFile.EndsWith(".xml") Then
                    Dim filename As String = GetFilenameFromPath(InputFile)

                    InputFiles.Add(filename)
                    FileTree.Nodes.Add(InputFile, filename, "folder_open", "folder_open").ToolTipText = InputFile
                    ' Only the first "<File>" line is used: the next line is taken as the result
                    ' path and the loop ends.
                    Using file As StreamReader = New StreamReader(InputFile)
                    Do While file.EndOfStream <> True
                        Dim line As String = file.ReadLine()
                        If line = "<File>" Then
                            line = file.ReadLine()
                            ' Drops the first six and last seven characters, so the path must sit
                            ' alone on the line without indentation; a 20-character line yields
                            ' characters 6 through 12.
                            line = line.Substring(6, line.Length - 13)
                            Files.Add(line)
                            Dim filename1 As String = GetFilenameFromPath(line)
                            ' The result file becomes the only child of its input node, keyed by
                            ' its full path.
                            CType(FileTree.Nodes.Item(InputFile), TreeNode).Nodes.Add(line, filename1, "brigade", "brigade").ToolTipText = line
                            Exit Do
                        End If
                    Loop
                    End Using
                End If
            Next InputFile
        Catch ex As Exception
        MsgBox("No input files found " & InputFilesPath, MsgBoxStyle.Critical)
        End Try
        ' Added after the input roots, so it is always the last root.
        FileTree.Nodes.Add(defaultText, defaultInputFile, "folder_open", "folder_open")

        '======================================================================
        ' Loop through all folders and add all o them that is necessary (with
        ' files in them) to the tree
        '======================================================================
        Try
            ' Result files are top-level *.xml files containing "<SoftwareProduct>".
            Dim ResultFiles As Collections.ObjectModel.ReadOnlyCollection(Of String) = My.Computer.FileSystem.FindInFiles(SectionForcesPath, "<SoftwareProduct>", True, FileIO.SearchOption.SearchTopLevelOnly, New String() {"*.xml"})
            Dim addFilesToTree As New List(Of String)
            For Each ResultFile As String In ResultFiles
                If ResultFile.EndsWith(".xml") And Not Files.Contains(ResultFile) Then

                    ' Takes the 15 characters just before the last four, i.e. just before ".xml";
                    ' for a 40-character path that is characters 21 to 35. A path shorter than 19
                    ' characters throws and ends this section with the message below.
                    Dim fileReplace As String = ResultFile.Substring(ResultFile.Length - 19, 15)

                    ' The key is placed before "@" so sorting orders by key and the path can be
                    ' split off again.
                    addFilesToTree.Add(fileReplace & "@" & ResultFile)
                End If
            Next

            ' Sort then Reverse gives descending key order, so the first ten entries are kept.
            addFilesToTree.Sort()
            addFilesToTree.Reverse()
            Dim index As Integer = 0
            For Each file As String In addFilesToTree
                If index < numberOfSectionForcesFiles Then
                    Dim line() As String = file.Split(CChar("@"))
                    Dim filename As String = GetFilenameFromPath(line(1))

                    SectionForcesFiles.Add(filename)
                    FileTree.Nodes(defaultText).Nodes.Add(line(1), filename, "brigade", "brigade").ToolTipText = line(1)
                    ' Compared ignoring case; a match selects that node, so the file already
                    ' loaded appears preselected.
                    If String.Compare(line(1), cyraDex.Construction.ReadBrigadeFile.FileName, True) = 0 Then
                        FileTree.SelectedNode = FileTree.Nodes(defaultText).Nodes(line(1))
                    End If

                    index += 1
                Else
                    Exit For
                End If
            Next
        Catch ex As Exception
            MsgBox("No section files found " & SectionForcesPath, MsgBoxStyle.Critical)
        End Try

        FileTree.Visible = True
        FileTree.ExpandAll()
    End Sub

    ''' <summary>
    ''' Right-click selects the node and attaches the shared menu, recording which kind of node was
    ''' clicked: a child, the Default root or an input root.
    ''' </summary>
    Private Sub fileTree_NodeMouseClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles FileTree.NodeMouseClick
        Select Case e.Button
            Case MouseButtons.Right
                FileTree.SelectedNode = e.Node

                If e.Node.Parent IsNot Nothing Then
                    m_contextMenuStrip = enumContextMenuStrip.eSectionForcesFile
                    e.Node.ContextMenuStrip = FileTreeContextMenuStrip
                Else
                    If e.Node.Name = defaultText Then
                        m_contextMenuStrip = enumContextMenuStrip.eDefaultInputFiles
                        e.Node.ContextMenuStrip = FileTreeContextMenuStrip
                    Else
                        m_contextMenuStrip = enumContextMenuStrip.eInputFile
                        e.Node.ContextMenuStrip = FileTreeContextMenuStrip

                    End If


                End If

        End Select

    End Sub

    ''' <summary>
    ''' Only child nodes open on double-click; root nodes only toggle their expansion.
    ''' </summary>
    Private Sub fileTree_NodeMouseDoubleClick(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles FileTree.NodeMouseDoubleClick
        If Not IsNothing(FileTree.SelectedNode.Parent) Then
            OKButton_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The menu is emptied and rebuilt on each opening, so each new item gets exactly one Click
    ''' handler and old items are discarded.
    ''' </summary>
    Private Sub fileTreeContextMenuStrip_Opening(sender As Object, e As CancelEventArgs) Handles FileTreeContextMenuStrip.Opening

        FileTreeContextMenuStrip.Items.Clear()
        Select Case m_contextMenuStrip
            Case enumContextMenuStrip.eSectionForcesFile
                FileTreeContextMenuStrip.Items.Add("Open")
                AddHandler FileTreeContextMenuStrip.Items(0).Click, AddressOf OKButton_Click
            Case enumContextMenuStrip.eDefaultInputFiles
                FileTreeContextMenuStrip.Items.Add("Change directory")
                ' "Change directory" on the Default root opens the result-folder browser.
                AddHandler FileTreeContextMenuStrip.Items(0).Click, AddressOf butttonBrowseSectionForcesFiles_Click
            Case enumContextMenuStrip.eInputFile
                FileTreeContextMenuStrip.Items.Add("Open")
                AddHandler FileTreeContextMenuStrip.Items(0).Click, AddressOf OKButton_Click
        End Select

        e.Cancel = False
    End Sub

    ''' <summary>
    ''' Picking a folder saves it and rebuilds the tree from the new input folder.
    ''' </summary>
    Private Sub buttonBrowseInputFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonBrowseInputFiles.Click
        Dim folderBrowserDialog As New FolderBrowserDialog

        'ShowNewFolderButton indicates whether or not the New Folder button is shown.
        folderBrowserDialog.ShowNewFolderButton = False
        'SelectedPath specifies the initial directory to display.
        folderBrowserDialog.SelectedPath = InputFilesPath
        'RootFolder specifies the location of the root folder from which to start browsing.
        folderBrowserDialog.RootFolder = Environment.SpecialFolder.MyComputer

        Dim eResult As DialogResult = folderBrowserDialog.ShowDialog()

        If eResult = DialogResult.OK Then
            InputFilesPath = folderBrowserDialog.SelectedPath
            edtInputFiles.Text = InputFilesPath
            My.Settings.InputFilesPath = InputFilesPath
            My.Settings.Save()
            Make_Tree()
            EnableButtons()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the box saves and rebuilds every time, even if the text did not change.
    ''' </summary>
    Private Sub edtInputFiles_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles edtInputFiles.Leave
        InputFilesPath = edtInputFiles.Text
        My.Settings.InputFilesPath = InputFilesPath
        My.Settings.Save()
        Make_Tree()
        EnableButtons()
    End Sub

    ''' <summary>
    ''' Also reached from the Default root's context menu.
    ''' </summary>
    Private Sub butttonBrowseSectionForcesFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butttonBrowseSectionForcesFiles.Click
        Dim folderBrowserDialog As New FolderBrowserDialog

        'ShowNewFolderButton indicates whether or not the New Folder button is shown.
        folderBrowserDialog.ShowNewFolderButton = False
        'SelectedPath specifies the initial directory to display.
        folderBrowserDialog.SelectedPath = SectionForcesPath
        'RootFolder specifies the location of the root folder from which to start browsing.
        folderBrowserDialog.RootFolder = Environment.SpecialFolder.MyComputer

        Dim eResult As DialogResult = folderBrowserDialog.ShowDialog()

        If eResult = DialogResult.OK Then
            SectionForcesPath = folderBrowserDialog.SelectedPath
            edtSectionForcesFiles.Text = SectionForcesPath
            My.Settings.SectionForcesPath = SectionForcesPath
            My.Settings.Save()
            Make_Tree()
            EnableButtons()
        End If
    End Sub

    Private Sub edtSectionForcesFiles_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edtSectionForcesFiles.Leave
        SectionForcesPath = edtSectionForcesFiles.Text
        My.Settings.SectionForcesPath = SectionForcesPath
        My.Settings.Save()
        Make_Tree()
        EnableButtons()
    End Sub

    ''' <summary>
    ''' The chosen file goes straight into the construction; setting the text then fires
    ''' edtSectionFile_TextChanged, which writes the same value again.
    ''' </summary>
    Private Sub butttonBrowseSectionFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butttonBrowseSectionFile.Click
        Dim openFileDialog1 As New OpenFileDialog
        With openFileDialog1
            .Filter = "Alla filer (*.csv)|*.csv"
            .FilterIndex = 1
            .RestoreDirectory = True
        End With

        Dim eResult As DialogResult = openFileDialog1.ShowDialog()
        If eResult = Windows.Forms.DialogResult.OK Then
            cyraDex.Construction.SectionPath = openFileDialog1.FileName
            edtSectionFile.Text = cyraDex.Construction.SectionPath
        End If
    End Sub

    ''' <summary>
    ''' Every keystroke updates the construction's section path, so no OK is needed for this field.
    ''' </summary>
    Private Sub edtSectionFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles edtSectionFile.TextChanged
        cyraDex.Construction.SectionPath = edtSectionFile.Text
    End Sub

    ''' <summary>
    ''' Icons switch only for nodes with children, so empty roots keep their icon.
    ''' </summary>
    Private Sub FileTree_AfterExpand(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles FileTree.AfterExpand
        If e.Node.Nodes.Count > 0 Then
            e.Node.ImageKey = "folder_open"
            e.Node.SelectedImageKey = "folder_open"
        End If
    End Sub

    Private Sub FileTree_AfterCollapse(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles FileTree.AfterCollapse
        If e.Node.Nodes.Count > 0 Then
            e.Node.ImageKey = "folder_closed"
            e.Node.SelectedImageKey = "folder_closed"
        End If
    End Sub

    ''' <summary>
    ''' Only child nodes (level 1) can be dragged, and only with the left button.
    ''' </summary>
    Private Sub fileTree_ItemDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles FileTree.ItemDrag
        If e.Button = MouseButtons.Left And e.Item.Level = 1 Then
            DoDragDrop(e.Item, DragDropEffects.Move)
        End If
    End Sub

    Private Sub fileTree_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FileTree.DragEnter
        e.Effect = e.AllowedEffect
    End Sub

    ''' <summary>
    ''' Scrolls the tree when the cursor is within 20 pixels of the bottom or top edge by sending
    ''' message 277 with wParam 1 or 0, and selects root nodes under the cursor to show the drop
    ''' target.
    ''' </summary>
    Private Sub fileTree_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FileTree.DragOver
        Dim currentPoint As Point = Me.FileTree.PointToClient(New Point(e.X, e.Y))
        If currentPoint.Y + 20 > FileTree.Height Then
            SendMessage(FileTree.Handle, 277, 1, 1)
        ElseIf currentPoint.Y < 20 Then
            SendMessage(FileTree.Handle, 277, 0, 1)
        End If

        Dim dropNode As TreeNode = FileTree.GetNodeAt(currentPoint)

        If dropNode IsNot Nothing Then
            If dropNode.Level = 0 Then
                FileTree.SelectedNode = dropNode
            End If
        End If
    End Sub

    ''' <summary>
    ''' A drop is accepted only on a root node that is neither the dragged node nor one of its
    ''' descendants; the dragged file becomes the target's child and the drop flag is set for
    ''' OKButton_Click.
    ''' </summary>
    Private Sub fileTree_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles FileTree.DragDrop
        Dim currentPoint As Point = Me.FileTree.PointToClient(New Point(e.X, e.Y))
        Dim targetNode As TreeNode = CType(FileTree.GetNodeAt(currentPoint), TreeNode)
        Dim dragNode As TreeNode = CType(e.Data.GetData(GetType(TreeNode)), TreeNode)

        If targetNode IsNot Nothing AndAlso dragNode IsNot Nothing Then
            ' Uses And, not AndAlso, so the level test runs even when an earlier part is False.
            If Not dragNode.Equals(targetNode) AndAlso Not ContainsNode(dragNode, targetNode) And targetNode.Level = 0 Then
                If e.Effect = DragDropEffects.Move Then
                    Dim targetParent As String = dragNode.Parent.Name
                    ' A file dropped on an input node swaps with the target's existing file, which
                    ' goes back to where the dropped file came from.
                    If targetNode.Name <> defaultText And targetNode.Nodes.Count > 0 Then
                        ' This means that a new section force file is dropped in default
                        ' folder and the a file in default folder is moved to its correct
                        ' folder
                        Dim node As TreeNode = targetNode.Nodes(0)
                        ' Must happen before dragNode.Remove below, because dragNode.Parent is
                        ' Nothing once it is removed.
                        node.Remove()
                        ' The displaced file goes to the dragged node's former parent, so the two
                        ' files trade places.
                        dragNode.Parent.Nodes.Add(node)

                    End If
                    dragNode.Remove()
                    targetNode.Nodes.Add(dragNode)
                    ' Makes OKButton_Click load a root with children as an input spec plus its
                    ' first child.
                    m_newSectionForcesFile = True
                End If
                ' Expands the target after any accepted drop so its new child shows.
                targetNode.Expand()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Walks node2's ancestors recursively and returns True when node1 is one of them; a node with
    ''' no parent ends the search with False. For a Default root and one of its children as node2,
    ''' the first step returns True.
    ''' </summary>
    Private Function ContainsNode(ByVal node1 As TreeNode, ByVal node2 As TreeNode) As Boolean
        If node2.Parent Is Nothing Then Return False
        If node2.Parent.Equals(node1) Then Return True
        Return ContainsNode(node1, node2.Parent)
    End Function

    ''' <summary>
    ''' The construction follows the check box on every change, not only on OK.
    ''' </summary>
    Private Sub SaveInputFile_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSaveInputFile.CheckedChanged
        cyraDex.Construction.bSaveBrigadeFile = chkSaveInputFile.Checked
    End Sub
End Class
