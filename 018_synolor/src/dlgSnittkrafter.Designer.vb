<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSnittkrafter
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents GridEdit As synolor.clsGridViewEdit
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.GridEdit = New synolor.clsGridViewEdit()
        CType(Me.GridEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.Location = New System.Drawing.Point(175, 206)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Nästa >"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(85, 206)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 2
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'GridEdit
        '
        Me.GridEdit.AllowUserToResizeColumns = False
        Me.GridEdit.AllowUserToResizeRows = False
        Me.GridEdit.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.GridEdit.Location = New System.Drawing.Point(12, 12)
        Me.GridEdit.Name = "GridEdit"
        Me.GridEdit.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GridEdit.Size = New System.Drawing.Size(247, 188)
        Me.GridEdit.TabIndex = 1
        '
        'dlgSnittkrafter
        '
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(271, 242)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.GridEdit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSnittkrafter"
        Me.ShowInTaskbar = False
        Me.Text = "Snittkrafter"
        CType(Me.GridEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
