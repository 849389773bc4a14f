<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgKnutStangKrafter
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
    Friend WithEvents buttonChange As System.Windows.Forms.Button
    Friend WithEvents buttonAdd As System.Windows.Forms.Button
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents OKButton As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents imlToolbarIcons As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgKnutStangKrafter))
        Me.buttonChange = New System.Windows.Forms.Button()
        Me.buttonAdd = New System.Windows.Forms.Button()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'buttonChange
        '
        Me.buttonChange.BackColor = System.Drawing.SystemColors.Control
        Me.buttonChange.ForeColor = System.Drawing.SystemColors.ControlText
        Me.buttonChange.Location = New System.Drawing.Point(100, 319)
        Me.buttonChange.Name = "buttonChange"
        Me.buttonChange.Size = New System.Drawing.Size(84, 24)
        Me.buttonChange.TabIndex = 4
        Me.buttonChange.Text = "&Ändra"
        Me.buttonChange.UseVisualStyleBackColor = True
        '
        'buttonAdd
        '
        Me.buttonAdd.BackColor = System.Drawing.SystemColors.Control
        Me.buttonAdd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.buttonAdd.Location = New System.Drawing.Point(10, 319)
        Me.buttonAdd.Name = "buttonAdd"
        Me.buttonAdd.Size = New System.Drawing.Size(84, 24)
        Me.buttonAdd.TabIndex = 2
        Me.buttonAdd.Text = "&Lägg till"
        Me.buttonAdd.UseVisualStyleBackColor = True
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.SystemColors.Window
        Me.TreeView1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TreeView1.ImageIndex = 0
        Me.TreeView1.ImageList = Me.imlToolbarIcons
        Me.TreeView1.LabelEdit = True
        Me.TreeView1.Location = New System.Drawing.Point(8, 8)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.SelectedImageIndex = 0
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(266, 305)
        Me.TreeView1.TabIndex = 1
        '
        'imlToolbarIcons
        '
        Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imlToolbarIcons.Images.SetKeyName(0, "Open")
        Me.imlToolbarIcons.Images.SetKeyName(1, "PunktKraft")
        Me.imlToolbarIcons.Images.SetKeyName(2, "MomentKraft")
        Me.imlToolbarIcons.Images.SetKeyName(3, "UtbreddKraft")
        Me.imlToolbarIcons.Images.SetKeyName(4, "TrapetsKraft")
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(190, 319)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgKnutStangKrafter
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(286, 355)
        Me.Controls.Add(Me.buttonChange)
        Me.Controls.Add(Me.buttonAdd)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgKnutStangKrafter"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Knut och stångkrafter"
        Me.ResumeLayout(False)

    End Sub

End Class
