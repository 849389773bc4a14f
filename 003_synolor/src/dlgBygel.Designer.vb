<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgBygel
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgBygel))
        Me.OKButton = New System.Windows.Forms.Button
        Me.imlToolbarIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.edtAntalSkar = New System.Windows.Forms.TextBox
        Me.labelTheta = New System.Windows.Forms.Label
        Me.edtTeta = New System.Windows.Forms.TextBox
        Me.labelAlpha = New System.Windows.Forms.Label
        Me.edtAlpha = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.edtDiameter = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.edtxEnd = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.edtxBeg = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.edtArea = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.edtBeskrivning = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OKButton
        '
        resources.ApplyResources(Me.OKButton, "OKButton")
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Name = "OKButton"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'imlToolbarIcons
        '
        Me.imlToolbarIcons.ImageStream = CType(resources.GetObject("imlToolbarIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imlToolbarIcons.TransparentColor = System.Drawing.Color.FromArgb(192, 192, 192)
        Me.imlToolbarIcons.Images.SetKeyName(0, "")
        Me.imlToolbarIcons.Images.SetKeyName(1, "")
        Me.imlToolbarIcons.Images.SetKeyName(2, "")
        Me.imlToolbarIcons.Images.SetKeyName(3, "")
        Me.imlToolbarIcons.Images.SetKeyName(4, "")
        Me.imlToolbarIcons.Images.SetKeyName(5, "")
        Me.imlToolbarIcons.Images.SetKeyName(6, "")
        Me.imlToolbarIcons.Images.SetKeyName(7, "")
        Me.imlToolbarIcons.Images.SetKeyName(8, "")
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.edtAntalSkar)
        Me.GroupBox1.Controls.Add(Me.labelTheta)
        Me.GroupBox1.Controls.Add(Me.edtTeta)
        Me.GroupBox1.Controls.Add(Me.labelAlpha)
        Me.GroupBox1.Controls.Add(Me.edtAlpha)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.edtDiameter)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.edtxEnd)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.edtxBeg)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.edtArea)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.edtBeskrivning)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'edtAntalSkar
        '
        resources.ApplyResources(Me.edtAntalSkar, "edtAntalSkar")
        Me.edtAntalSkar.Name = "edtAntalSkar"
        '
        'labelTheta
        '
        resources.ApplyResources(Me.labelTheta, "labelTheta")
        Me.labelTheta.Name = "labelTheta"
        '
        'edtTeta
        '
        resources.ApplyResources(Me.edtTeta, "edtTeta")
        Me.edtTeta.Name = "edtTeta"
        '
        'labelAlpha
        '
        resources.ApplyResources(Me.labelAlpha, "labelAlpha")
        Me.labelAlpha.Name = "labelAlpha"
        '
        'edtAlpha
        '
        resources.ApplyResources(Me.edtAlpha, "edtAlpha")
        Me.edtAlpha.Name = "edtAlpha"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'edtDiameter
        '
        resources.ApplyResources(Me.edtDiameter, "edtDiameter")
        Me.edtDiameter.Name = "edtDiameter"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'edtxEnd
        '
        resources.ApplyResources(Me.edtxEnd, "edtxEnd")
        Me.edtxEnd.Name = "edtxEnd"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'edtxBeg
        '
        resources.ApplyResources(Me.edtxBeg, "edtxBeg")
        Me.edtxBeg.Name = "edtxBeg"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'edtArea
        '
        resources.ApplyResources(Me.edtArea, "edtArea")
        Me.edtArea.Name = "edtArea"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'edtBeskrivning
        '
        resources.ApplyResources(Me.edtBeskrivning, "edtBeskrivning")
        Me.edtBeskrivning.Name = "edtBeskrivning"
        '
        'dlgBygel
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgBygel"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents imlToolbarIcons As System.Windows.Forms.ImageList
    Friend WithEvents tbToolBar_Btn0 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbToolBar_Btn1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbToolBar_Btn2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents edtDiameter As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents edtxEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents edtxBeg As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edtArea As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edtBeskrivning As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents edtAntalSkar As System.Windows.Forms.TextBox
    Friend WithEvents labelTheta As System.Windows.Forms.Label
    Friend WithEvents edtTeta As System.Windows.Forms.TextBox
    Friend WithEvents labelAlpha As System.Windows.Forms.Label
    Friend WithEvents edtAlpha As System.Windows.Forms.TextBox
    Friend WithEvents tbToolBar_Btn3 As System.Windows.Forms.ToolBarButton
End Class
