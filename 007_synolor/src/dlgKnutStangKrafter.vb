''' <summary>
''' Dialog for browsing, adding, editing and deleting bar forces with their bars, and node forces,
''' shown as a tree with two roots built from clsForceFile_bas.List and clsNodeForceFile.List. Each
''' tree node's Name is a key made of a type prefix and zero-padded numbers. enumNodeKey reads the
''' prefix to tell what a node is, and GetRowNo and GetChildForceNo read the numbers back to find
''' the matching list entry. Make_Tree gives every force an id counting from zero, and the two Id
''' counters then hand out the next id on each add. Edits go through the dlgKraft, dlgStangNr and
''' dlgKnutKraft dialogs, each shown modally.
''' </summary>
Public Class dlgKnutStangKrafter
    ''' <summary>
    ''' Key prefixes for tree node Names. enumNodeKey tests them as leading substrings, so none of
    ''' the tested prefixes may begin another one; for example, "Root_Force" is not a leading part
    ''' of "Root_NodeForce".
    ''' </summary>
    Private Const szRoot_Force As String = "Root_Force"
    Private Const szParent_Force As String = "Parent_Force"
    Private Const szChild_Force As String = "Child_Force"
    Private Const szRoot_NodeForce As String = "Root_NodeForce"
    Private Const szParent_NodeForce As String = "Parent_NodeForce"
    Private Const szChild_NodeForce As String = "Child_NodeForce"

    ''' <summary>
    ''' Set by AfterSelect to True only when a bar or a node force is selected.
    ''' </summary>
    Private bRemove As Boolean

    ''' <summary>
    ''' Lets the caller forbid adding. Make_Tree, AfterSelect and the Insert key all honour it, and
    ''' bar and node-force entries keep Add disabled either way.
    ''' </summary>
    Public Property buttonAddEnabled As Boolean = True

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView1.AfterSelect
        If TreeView1.SelectedNode Is Nothing Then
            buttonChange.Enabled = False
            bRemove = False
            Return
        End If
        ' Root nodes allow adding only, force entries allow editing and adding a bar, and bars and
        ' node forces allow editing but not adding. A key that gives eNull matches no case and
        ' leaves the buttons as they were.
        Select Case enumNodeKey(TreeView1.SelectedNode.Name)
            Case enumKnutStangKrafterKeys.eRootForce
                buttonChange.Enabled = False
                buttonAdd.Enabled = buttonAddEnabled
                bRemove = False
            Case enumKnutStangKrafterKeys.eParentForce
                buttonChange.Enabled = True
                buttonAdd.Enabled = buttonAddEnabled
                bRemove = False
            Case enumKnutStangKrafterKeys.eChildForce
                buttonChange.Enabled = True
                buttonAdd.Enabled = False
                bRemove = True
            Case enumKnutStangKrafterKeys.eRootNodeForce
                buttonChange.Enabled = False
                buttonAdd.Enabled = buttonAddEnabled
                bRemove = False
            Case enumKnutStangKrafterKeys.eParentNodeForce
                buttonChange.Enabled = True
                buttonAdd.Enabled = False
                bRemove = True
        End Select
    End Sub

    Private Sub TreeView1_KeyDown(sender As Object, e As KeyEventArgs) Handles TreeView1.KeyDown
        ' Insert acts like the Add button. Delete asks for confirmation, then removes the selected
        ' entry from the load list and from the tree. Top-level nodes, which have no parent, are
        ' skipped.
        If e.KeyCode = Keys.Insert Then
            If buttonAddEnabled Then buttonAdd_Click(sender, e)
        ElseIf e.KeyCode = Keys.Delete Then
            If IsNothing(TreeView1.SelectedNode) = False Then
                Dim Node As TreeNode = TreeView1.SelectedNode
                If Node.Parent Is Nothing Then
                ElseIf MsgBox("Ta bort " & Node.Text, vbYesNo + MsgBoxStyle.MsgBoxHelp, "Last") = MsgBoxResult.Yes Then
                    Select Case enumNodeKey(Node.Name)
                        Case enumKnutStangKrafterKeys.eParentForce
                            ' Node keys carry the force's id, not its list position, so the id is
                            ' mapped to the current row before deleting. After earlier deletions
                            ' the two differ: ids 0, 2 and 3 sit at rows 0, 1 and 2.
                            Dim n As Integer = GetRowNo(enumKnutStangKrafterKeys.eParentForce, Node.Name)
                            cyraDex.Construction.Load.ForceList.Delete(n)
                            TreeView1.SelectedNode.Remove()
                        Case enumKnutStangKrafterKeys.eChildForce
                            ' Both the force row and the zero-based bar number are decoded from
                            ' the key; "Child_Force004003" gives force id 4 and bar index 2.
                            cyraDex.Construction.Load.ForceList.RemoveStang(GetRowNo(enumKnutStangKrafterKeys.eChildForce, Node.Name), GetChildForceNo(Node.Name))
                            TreeView1.SelectedNode.Remove()
                        Case enumKnutStangKrafterKeys.eParentNodeForce
                            Dim n As Integer = GetRowNo(enumKnutStangKrafterKeys.eParentNodeForce, Node.Name)
                            cyraDex.Construction.Load.NodeForceList.Delete(n)
                            TreeView1.SelectedNode.Remove()
                    End Select
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' WinForms raises Load when a form instance is first shown, so an instance that is hidden and
    ''' shown again keeps its tree instead of rebuilding it.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Make_Tree()
    End Sub

    Private Sub Make_Tree()
        ' Imagelist with pictures for node one and node two.  
        Dim Images As New ImageList()
        Images.Images.Add(My.Resources.Open_6296)
        Images.Images.Add(My.Resources.Open_6529)
        Images.Images.Add(My.Resources.PunktKraft)
        Images.Images.Add(My.Resources.UtbreddKraft)
        Images.Images.Add(My.Resources.TrapetzKraft)
        TreeView1.ImageList = Images
        TreeView1.ImageIndex = 0
        Dim szDesc As String = Nothing
        ' Kept hidden while the nodes are rebuilt, and shown again once both roots are filled.
        TreeView1.Visible = False
        TreeView1.Nodes.Clear()

        TreeView1.Nodes.Add(szRoot_Force, "Stångkrafter", 0)
        ' Ids are renumbered from zero on every build. Right after this loop each force's id
        ' equals its list position, and IdForceList equals the count, ready for the next add.
        IdForceList = 0
        For Each Force In clsForceFile_bas.List
            Force.id = IdForceList
            TreeView1.Nodes(szRoot_Force).Nodes.Add(GetParentForceId(Force.id), GetForceDesc(Force), Force.Typ + 1)
            For Each iStang In Force.StangList
                ' Each bar gets a child key holding both the force id and the bar number, so the
                ' node can be traced back to its force and bar later.
                TreeView1.Nodes(szRoot_Force).Nodes(GetParentForceId(Force.id)).Nodes.Add(GetChildForceId(Force.id, iStang), GetChildForceDesc(iStang), 1)
            Next iStang
            IdForceList += 1
        Next Force

        TreeView1.Nodes.Add(szRoot_NodeForce, "Knutkrafter", 0)
        IdNodeForceList = 0
        For Each Node In clsNodeForceFile.List
            Node.id = IdNodeForceList
            TreeView1.Nodes(szRoot_NodeForce).Nodes.Add(GetParentNodeForceId(Node.id), GetNodeForceDesc(Node), 2)
            IdNodeForceList += 1
        Next Node
        TreeView1.Visible = True
        TreeView1.Nodes(szRoot_Force).Expand()
        TreeView1.Nodes(szRoot_NodeForce).Expand()
        buttonAdd.Enabled = buttonAddEnabled
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonChange.Click
        Dim bOk As Boolean
        If IsNothing(TreeView1.SelectedNode) = False Then
            Dim Node As TreeNode = TreeView1.SelectedNode
            If Node.Parent Is Nothing Then
            Else
                Select Case enumNodeKey(Node.Name)
                    Case enumKnutStangKrafterKeys.eParentForce
                        ' The list entry is handed to dlgKraft, and once the modal dialog closes
                        ' the node text is rebuilt from dlgKraft.Force.
                        dlgKraft.Force = clsForceFile_bas.List(GetRowNo(enumKnutStangKrafterKeys.eParentForce, Node.Name))
                        dlgKraft.DeleteButton_Visible = False
                        cyraDex.frm.ShowDlgModal(Me, dlgKraft)
                        TreeView1.SelectedNode.Text = GetForceDesc(dlgKraft.Force)
                    Case enumKnutStangKrafterKeys.eChildForce
                        Dim Force As clsForce = clsForceFile_bas.List(GetRowNo(enumKnutStangKrafterKeys.eChildForce, Node.Name))
                        Dim nr As Short = GetChildForceNo(Node.Name)
                        ' The bar is taken off first and added back with whatever number
                        ' dlgStangNr returns; a negative result is treated as cancel and the old
                        ' number is restored. The node Name is rewritten as well, because the bar
                        ' number is part of the key that GetChildForceNo decodes.
                        Force.RemoveStang(nr)
                        dlgStangNr.nr = nr
                        cyraDex.frm.ShowDlgModal(Me, dlgStangNr)
                        If dlgStangNr.nr < 0 Then dlgStangNr.nr = nr
                        Force.AddStang(dlgStangNr.nr)
                        TreeView1.SelectedNode.Text = GetChildForceDesc(dlgStangNr.nr)
                        TreeView1.SelectedNode.Name = GetChildForceId(Force.id, dlgStangNr.nr)
                    Case enumKnutStangKrafterKeys.eParentNodeForce
                        dlgKnutKraft.NodeForce = clsNodeForceFile.List(GetRowNo(enumKnutStangKrafterKeys.eParentNodeForce, Node.Name))
                        dlgKnutKraft.DeleteButton_Visible = False
                        cyraDex.frm.ShowDlgModal(Me, dlgKnutKraft)
                        TreeView1.SelectedNode.Text = GetNodeForceDesc(dlgKnutKraft.NodeForce)
                End Select
            End If
        End If
    End Sub

    Private Sub buttonAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonAdd.Click
        Dim szDesc As String = Nothing
        Dim bOk As Boolean
        If IsNothing(TreeView1.SelectedNode) = False Then
            Dim Node As TreeNode = TreeView1.SelectedNode
            Select Case enumNodeKey(Node.Name)
                Case enumKnutStangKrafterKeys.eRootForce

                    ' The new force takes the next id, so ids stay unique because the counter only
                    ' grows and deleted ids are never reused. It is added to the load list and the
                    ' tree whatever the dialog does.
                    dlgKraft.Force = New clsForce
                    dlgKraft.Force.id = IdForceList
                    dlgKraft.DeleteButton_Visible = False
                    cyraDex.frm.ShowDlgModal(Me, dlgKraft)
                    cyraDex.Construction.Load.ForceList.Add(dlgKraft.Force)
                    TreeView1.Nodes(szRoot_Force).Nodes.Add(GetParentForceId(dlgKraft.Force.id), GetForceDesc(dlgKraft.Force), dlgKraft.Force.Typ + 1)
                    IdForceList += 1
                Case enumKnutStangKrafterKeys.eParentForce

                    ' Only a non-negative nr from dlgStangNr is added; a negative one shows the
                    ' error message instead. No image index is passed, so the tree's default
                    ' ImageIndex 0 is used.
                    cyraDex.frm.ShowDlgModal(Me, dlgStangNr)
                    If dlgStangNr.nr >= 0 Then
                        Dim i As Integer = GetRowNo(enumKnutStangKrafterKeys.eParentForce, Node.Name)
                        clsForceFile_bas.List(i).AddStang(dlgStangNr.nr)
                        Dim j As Integer = dlgStangNr.nr
                        TreeView1.Nodes(szRoot_Force).Nodes(GetParentForceId(clsForceFile_bas.List(i).id)).Nodes.Add(GetChildForceId(clsForceFile_bas.List(i).id, j), GetChildForceDesc(j))
                    Else
                        MsgBox("Inga stänger hittades", MsgBoxStyle.Critical, Nothing)
                    End If

                Case enumKnutStangKrafterKeys.eRootNodeForce

                    dlgKnutKraft.NodeForce = New clsNodeForce
                    dlgKnutKraft.DeleteButton_Visible = False
                    dlgKnutKraft.NodeForce.id = IdNodeForceList
                    cyraDex.frm.ShowDlgModal(Me, dlgKnutKraft)
                    ' The dialog may leave NodeForce as Nothing. That counts as nothing added, and
                    ' the counter is left unchanged.
                    If IsNothing(dlgKnutKraft.NodeForce) = False Then
                        cyraDex.Construction.Load.NodeForceList.Add(dlgKnutKraft.NodeForce)
                        TreeView1.Nodes(szRoot_NodeForce).Nodes.Add(GetParentNodeForceId(dlgKnutKraft.NodeForce.id), GetNodeForceDesc(dlgKnutKraft.NodeForce), 2)
                        IdNodeForceList += 1
                    Else
                        MsgBox("Inga knutkrafter hittades", MsgBoxStyle.Critical, Nothing)
                    End If
            End Select
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Hides rather than closes, so the form instance and its tree stay available for the next
        ' time it is shown.
        Hide()
    End Sub

    ''' <summary>
    ''' Classifies a key by its leading prefix. "Parent_Force007" fails the Root_Force test and
    ''' matches Parent_Force; a key with no known prefix gives eNull.
    ''' </summary>
    Private Function enumNodeKey(ByVal key As String) As enumKnutStangKrafterKeys
        If Mid(key, 1, Len(szRoot_Force)) = szRoot_Force Then
            Return enumKnutStangKrafterKeys.eRootForce
        ElseIf Mid(key, 1, Len(szParent_Force)) = szParent_Force Then
            Return enumKnutStangKrafterKeys.eParentForce
        ElseIf Mid(key, 1, Len(szChild_Force)) = szChild_Force Then
            Return enumKnutStangKrafterKeys.eChildForce
        ElseIf Mid(key, 1, Len(szRoot_NodeForce)) = szRoot_NodeForce Then
            Return enumKnutStangKrafterKeys.eRootNodeForce
        ElseIf Mid(key, 1, Len(szParent_NodeForce)) = szParent_NodeForce Then
            Return enumKnutStangKrafterKeys.eParentNodeForce
        End If
        Return enumKnutStangKrafterKeys.eNull
    End Function

    ''' <summary>
    ''' Zero-padded to three digits, so id 7 gives "Parent_Force007". The readers in GetRowNo take
    ''' exactly three characters, so keys decode correctly only while ids stay within 0 to 999.
    ''' </summary>
    Private Function GetParentForceId(ByVal id As Integer) As String
        Return szParent_Force & id.ToString("000")
    End Function

    Private Function GetChildForceId(ByVal id As Integer, ByVal iStang As Integer) As String
        ' The bar is stored one-based: force 4 with bar index 2 gives "Child_Force004003".
        ' GetChildForceNo subtracts the one again.
        Return szChild_Force & id.ToString("000") & (iStang + 1).ToString("000")
    End Function

    Private Function GetChildForceDesc(ByVal iStang As Integer) As String
        ' Shows the bar number one-based, so index 0 reads "Stång 1".
        Dim sz As String = "Stång " & (iStang + 1).ToString("#0")
        Return sz
    End Function


    Private Function GetForceDesc(ByVal force As clsForce) As String
        Dim sz As String = ""
        ' The label is the load type text, a space, then Vanster.txt.
        sz &= force.LoadType.Text & " "
        sz &= force.Vanster.txt
        Return sz
    End Function

    ''' <summary>
    ''' Reads the three id digits after the prefix and returns the list position of the entry with
    ''' that id. It returns -1 when nothing matches or the key is not a force, bar or node-force
    ''' key. The string from Mid is converted to Integer implicitly.
    ''' </summary>
    Private Function GetRowNo(ByVal e As enumKnutStangKrafterKeys, ByVal szId As String) As Integer
        Select Case e
            Case enumKnutStangKrafterKeys.eParentForce
                Dim id As Integer = Mid(szId, Len(szParent_Force) + 1, 3)
                Dim iRowNo As Integer = 0
                For Each Force In clsForceFile_bas.List
                    If Force.id = id Then
                        Return iRowNo
                    End If
                    iRowNo += 1
                Next
                Return -1
            Case enumKnutStangKrafterKeys.eChildForce
                Dim id As Integer = Mid(szId, Len(szChild_Force) + 1, 3)
                Dim iRowNo As Integer = 0
                For Each Force In clsForceFile_bas.List
                    If Force.id = id Then
                        Return iRowNo
                    End If
                    iRowNo += 1
                Next
                Return -1
            Case enumKnutStangKrafterKeys.eParentNodeForce
                Dim id As Integer = Mid(szId, Len(szParent_NodeForce) + 1, 3)
                Dim iRowNo As Integer = 0
                For Each Node In clsNodeForceFile.List
                    If Node.id = id Then
                        Return iRowNo
                    End If
                    iRowNo += 1
                Next
                Return -1
        End Select
        Return -1
    End Function

    Private Function GetChildForceNo(ByVal sz As String) As Integer
        ' Skips the prefix and the three force-id digits, takes the three bar digits, and converts
        ' them back to a zero-based number.
        Dim iNo As Integer = Mid(sz, Len(szChild_Force) + 1 + 3, 3)
        Return iNo - 1
    End Function

    Private Function GetParentNodeForceId(ByVal id As Integer) As String
        ' Uses the same three-digit scheme as GetParentForceId, so GetRowNo decodes it the same
        ' way.
        Return szParent_NodeForce & id.ToString("000")
    End Function

    Private Function GetNodeForceDesc(ByVal NodeForce As clsNodeForce) As String
        Dim sz As String = ""
        ' The node number is shown one-based, then the load type text and Vanster.txt follow;
        ' Knut.num 0 reads "Knut 1, ...".
        sz = "Knut " & (NodeForce.Knut.num + 1).ToString("#0")
        sz += ", " & NodeForce.LoadType.Text & " "
        sz &= NodeForce.Vanster.txt
        Return sz
    End Function


    ''' <summary>
    ''' Next ids to hand out for a new node force and a new force. Make_Tree resets them to the list
    ''' counts, and buttonAdd_Click only ever increments them.
    ''' </summary>
    Private IdNodeForceList As Integer = 0
    Private IdForceList As Integer = 0
End Class
