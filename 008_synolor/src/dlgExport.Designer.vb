<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgExport
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgExport))
        Me.OKButton = New System.Windows.Forms.Button
        Me.edtzmax = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.edtFilePath = New System.Windows.Forms.TextBox
        Me.buttonBrowseInputFiles = New System.Windows.Forms.Button
        Me.btnOpen = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(175, 108)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Skapa"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'edtzmax
        '
        Me.edtzmax.BackColor = System.Drawing.SystemColors.Window
        Me.edtzmax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtzmax.Location = New System.Drawing.Point(59, 16)
        Me.edtzmax.Name = "edtzmax"
        Me.edtzmax.Size = New System.Drawing.Size(41, 20)
        Me.edtzmax.TabIndex = 1
        Me.edtzmax.Text = "Text1"
        Me.edtzmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(106, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "m"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "zmax"
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnCancel.Location = New System.Drawing.Point(85, 108)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(84, 24)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "&Avbryt"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Filnamn"
        '
        'edtFilePath
        '
        Me.edtFilePath.BackColor = System.Drawing.SystemColors.Window
        Me.edtFilePath.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtFilePath.Location = New System.Drawing.Point(61, 42)
        Me.edtFilePath.Multiline = True
        Me.edtFilePath.Name = "edtFilePath"
        Me.edtFilePath.Size = New System.Drawing.Size(248, 57)
        Me.edtFilePath.TabIndex = 2
        Me.edtFilePath.Text = "Text1"
        '
        'buttonBrowseInputFiles
        '
        Me.buttonBrowseInputFiles.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.buttonBrowseInputFiles.Location = New System.Drawing.Point(315, 42)
        Me.buttonBrowseInputFiles.Name = "buttonBrowseInputFiles"
        Me.buttonBrowseInputFiles.Size = New System.Drawing.Size(34, 24)
        Me.buttonBrowseInputFiles.TabIndex = 3
        Me.buttonBrowseInputFiles.Text = ">>"
        Me.buttonBrowseInputFiles.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.BackColor = System.Drawing.SystemColors.Control
        Me.btnOpen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnOpen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOpen.Location = New System.Drawing.Point(265, 108)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(84, 24)
        Me.btnOpen.TabIndex = 14
        Me.btnOpen.Text = "&Öpppna"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'dlgExport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(361, 144)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.buttonBrowseInputFiles)
        Me.Controls.Add(Me.edtFilePath)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.edtzmax)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OKButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgExport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Export av krafter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents edtzmax As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents edtFilePath As System.Windows.Forms.TextBox
    Friend WithEvents buttonBrowseInputFiles As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button

End Class
