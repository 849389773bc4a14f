<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgLasSnittkrafter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkStodMomentAvrundning As System.Windows.Forms.CheckBox
    Friend WithEvents chkNollstall As System.Windows.Forms.CheckBox 'REQUIRED BY THE WINDOWS FORM DESIGNER
    Private components As System.ComponentModel.IContainer
    Friend WithEvents FileTree As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents edtSectionForcesFiles As System.Windows.Forms.TextBox
    Friend WithEvents edtInputFiles As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents buttonCancel As System.Windows.Forms.Button
    Friend WithEvents butttonBrowseSectionForcesFiles As System.Windows.Forms.Button
    Friend WithEvents buttonBrowseInputFiles As System.Windows.Forms.Button
    Friend WithEvents Frame5 As System.Windows.Forms.GroupBox
    Friend WithEvents dlgCommonDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents butttonBrowseSectionFile As System.Windows.Forms.Button
    Friend WithEvents edtSectionFile As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkSaveInputFile As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkStoreEnvelopes As System.Windows.Forms.CheckBox
    Friend WithEvents chkDoubleSectionsAtSupport As CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgLasSnittkrafter))
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.chkStodMomentAvrundning = New System.Windows.Forms.CheckBox()
        Me.chkNollstall = New System.Windows.Forms.CheckBox()
        Me.dlgCommonDialog = New System.Windows.Forms.OpenFileDialog()
        Me.FileTree = New System.Windows.Forms.TreeView()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.butttonBrowseSectionForcesFiles = New System.Windows.Forms.Button()
        Me.buttonBrowseInputFiles = New System.Windows.Forms.Button()
        Me.edtSectionForcesFiles = New System.Windows.Forms.TextBox()
        Me.edtInputFiles = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.buttonCancel = New System.Windows.Forms.Button()
        Me.Frame5 = New System.Windows.Forms.GroupBox()
        Me.chkDoubleSectionsAtSupport = New System.Windows.Forms.CheckBox()
        Me.chkStoreEnvelopes = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.butttonBrowseSectionFile = New System.Windows.Forms.Button()
        Me.edtSectionFile = New System.Windows.Forms.TextBox()
        Me.chkSaveInputFile = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FileTreeContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Frame1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Frame5.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.OKButton, "OKButton")
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Name = "OKButton"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.chkStodMomentAvrundning)
        Me.Frame1.Controls.Add(Me.chkNollstall)
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'chkStodMomentAvrundning
        '
        Me.chkStodMomentAvrundning.BackColor = System.Drawing.SystemColors.Control
        Me.chkStodMomentAvrundning.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkStodMomentAvrundning, "chkStodMomentAvrundning")
        Me.chkStodMomentAvrundning.Name = "chkStodMomentAvrundning"
        Me.chkStodMomentAvrundning.UseVisualStyleBackColor = True
        '
        'chkNollstall
        '
        Me.chkNollstall.BackColor = System.Drawing.SystemColors.Control
        Me.chkNollstall.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.chkNollstall, "chkNollstall")
        Me.chkNollstall.Name = "chkNollstall"
        Me.chkNollstall.UseVisualStyleBackColor = True
        '
        'FileTree
        '
        Me.FileTree.BackColor = System.Drawing.SystemColors.Window
        Me.FileTree.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.FileTree, "FileTree")
        Me.FileTree.Name = "FileTree"
        Me.FileTree.ShowRootLines = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.FileTree)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'butttonBrowseSectionForcesFiles
        '
        resources.ApplyResources(Me.butttonBrowseSectionForcesFiles, "butttonBrowseSectionForcesFiles")
        Me.butttonBrowseSectionForcesFiles.Name = "butttonBrowseSectionForcesFiles"
        Me.butttonBrowseSectionForcesFiles.UseVisualStyleBackColor = True
        '
        'buttonBrowseInputFiles
        '
        resources.ApplyResources(Me.buttonBrowseInputFiles, "buttonBrowseInputFiles")
        Me.buttonBrowseInputFiles.Name = "buttonBrowseInputFiles"
        Me.buttonBrowseInputFiles.UseVisualStyleBackColor = True
        '
        'edtSectionForcesFiles
        '
        resources.ApplyResources(Me.edtSectionForcesFiles, "edtSectionForcesFiles")
        Me.edtSectionForcesFiles.Name = "edtSectionForcesFiles"
        '
        'edtInputFiles
        '
        resources.ApplyResources(Me.edtInputFiles, "edtInputFiles")
        Me.edtInputFiles.Name = "edtInputFiles"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'buttonCancel
        '
        Me.buttonCancel.BackColor = System.Drawing.SystemColors.Control
        Me.buttonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.buttonCancel.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.buttonCancel, "buttonCancel")
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.UseVisualStyleBackColor = True
        '
        'Frame5
        '
        Me.Frame5.BackColor = System.Drawing.SystemColors.Control
        Me.Frame5.Controls.Add(Me.chkDoubleSectionsAtSupport)
        Me.Frame5.Controls.Add(Me.chkStoreEnvelopes)
        Me.Frame5.Controls.Add(Me.Label2)
        Me.Frame5.Controls.Add(Me.butttonBrowseSectionFile)
        Me.Frame5.Controls.Add(Me.edtInputFiles)
        Me.Frame5.Controls.Add(Me.edtSectionFile)
        Me.Frame5.Controls.Add(Me.chkSaveInputFile)
        Me.Frame5.Controls.Add(Me.butttonBrowseSectionForcesFiles)
        Me.Frame5.Controls.Add(Me.buttonBrowseInputFiles)
        Me.Frame5.Controls.Add(Me.Label1)
        Me.Frame5.Controls.Add(Me.Label6)
        Me.Frame5.Controls.Add(Me.edtSectionForcesFiles)
        Me.Frame5.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame5, "Frame5")
        Me.Frame5.Name = "Frame5"
        Me.Frame5.TabStop = False
        '
        'chkDoubleSectionsAtSupport
        '
        resources.ApplyResources(Me.chkDoubleSectionsAtSupport, "chkDoubleSectionsAtSupport")
        Me.chkDoubleSectionsAtSupport.Name = "chkDoubleSectionsAtSupport"
        Me.chkDoubleSectionsAtSupport.UseVisualStyleBackColor = True
        '
        'chkStoreEnvelopes
        '
        resources.ApplyResources(Me.chkStoreEnvelopes, "chkStoreEnvelopes")
        Me.chkStoreEnvelopes.Name = "chkStoreEnvelopes"
        Me.chkStoreEnvelopes.UseVisualStyleBackColor = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'butttonBrowseSectionFile
        '
        resources.ApplyResources(Me.butttonBrowseSectionFile, "butttonBrowseSectionFile")
        Me.butttonBrowseSectionFile.Name = "butttonBrowseSectionFile"
        Me.butttonBrowseSectionFile.UseVisualStyleBackColor = True
        '
        'edtSectionFile
        '
        resources.ApplyResources(Me.edtSectionFile, "edtSectionFile")
        Me.edtSectionFile.Name = "edtSectionFile"
        '
        'chkSaveInputFile
        '
        resources.ApplyResources(Me.chkSaveInputFile, "chkSaveInputFile")
        Me.chkSaveInputFile.Name = "chkSaveInputFile"
        Me.chkSaveInputFile.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'FileTreeContextMenuStrip
        '
        Me.FileTreeContextMenuStrip.Name = "fileTreeContextMenuStrip"
        resources.ApplyResources(Me.FileTreeContextMenuStrip, "FileTreeContextMenuStrip")
        '
        'dlgLasSnittkrafter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.buttonCancel
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.Frame5)
        Me.Controls.Add(Me.buttonCancel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgLasSnittkrafter"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Frame1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.Frame5.ResumeLayout(False)
        Me.Frame5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FileTreeContextMenuStrip As ContextMenuStrip
End Class
