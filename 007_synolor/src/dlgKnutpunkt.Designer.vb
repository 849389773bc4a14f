<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgKnutpunkt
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

    Friend WithEvents lblX As System.Windows.Forms.Label
    Friend WithEvents edtX As System.Windows.Forms.TextBox
    Friend WithEvents lblZ As System.Windows.Forms.Label
    Friend WithEvents edtZ As System.Windows.Forms.TextBox
    Friend WithEvents grpUpplag As System.Windows.Forms.GroupBox
    Friend WithEvents chkX As System.Windows.Forms.CheckBox
    Friend WithEvents chkZ As System.Windows.Forms.CheckBox
    Friend WithEvents chkY As System.Windows.Forms.CheckBox
    Friend WithEvents grpFjader As System.Windows.Forms.GroupBox
    Friend WithEvents lblFjaderX As System.Windows.Forms.Label
    Friend WithEvents edtFjaderX As System.Windows.Forms.TextBox
    Friend WithEvents lblFjaderZ As System.Windows.Forms.Label
    Friend WithEvents edtFjaderZ As System.Windows.Forms.TextBox
    Friend WithEvents lblFjaderY As System.Windows.Forms.Label
    Friend WithEvents edtFjaderY As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblX = New System.Windows.Forms.Label()
        Me.edtX = New System.Windows.Forms.TextBox()
        Me.lblZ = New System.Windows.Forms.Label()
        Me.edtZ = New System.Windows.Forms.TextBox()
        Me.grpUpplag = New System.Windows.Forms.GroupBox()
        Me.chkX = New System.Windows.Forms.CheckBox()
        Me.chkZ = New System.Windows.Forms.CheckBox()
        Me.chkY = New System.Windows.Forms.CheckBox()
        Me.grpFjader = New System.Windows.Forms.GroupBox()
        Me.lblFjaderX = New System.Windows.Forms.Label()
        Me.edtFjaderX = New System.Windows.Forms.TextBox()
        Me.lblFjaderZ = New System.Windows.Forms.Label()
        Me.edtFjaderZ = New System.Windows.Forms.TextBox()
        Me.lblFjaderY = New System.Windows.Forms.Label()
        Me.edtFjaderY = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.grpUpplag.SuspendLayout()
        Me.grpFjader.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblX
        '
        Me.lblX.Location = New System.Drawing.Point(12, 15)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(100, 13)
        Me.lblX.TabIndex = 0
        Me.lblX.Text = "x-krd [m]"
        Me.lblX.AutoSize = True
        '
        'edtX
        '
        Me.edtX.Location = New System.Drawing.Point(130, 12)
        Me.edtX.Name = "edtX"
        Me.edtX.Size = New System.Drawing.Size(70, 20)
        Me.edtX.TabIndex = 1
        Me.edtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblZ
        '
        Me.lblZ.Location = New System.Drawing.Point(12, 41)
        Me.lblZ.Name = "lblZ"
        Me.lblZ.Size = New System.Drawing.Size(100, 13)
        Me.lblZ.TabIndex = 2
        Me.lblZ.Text = "z-krd [m]"
        Me.lblZ.AutoSize = True
        '
        'edtZ
        '
        Me.edtZ.Location = New System.Drawing.Point(130, 38)
        Me.edtZ.Name = "edtZ"
        Me.edtZ.Size = New System.Drawing.Size(70, 20)
        Me.edtZ.TabIndex = 3
        Me.edtZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpUpplag
        '
        Me.grpUpplag.Controls.Add(Me.chkX)
        Me.grpUpplag.Controls.Add(Me.chkZ)
        Me.grpUpplag.Controls.Add(Me.chkY)
        Me.grpUpplag.Location = New System.Drawing.Point(12, 66)
        Me.grpUpplag.Name = "grpUpplag"
        Me.grpUpplag.Size = New System.Drawing.Size(190, 50)
        Me.grpUpplag.TabIndex = 4
        Me.grpUpplag.Text = "Upplag"
        Me.grpUpplag.TabStop = False
        '
        'chkX
        '
        Me.chkX.Location = New System.Drawing.Point(10, 20)
        Me.chkX.Name = "chkX"
        Me.chkX.Size = New System.Drawing.Size(45, 17)
        Me.chkX.TabIndex = 5
        Me.chkX.Text = "X"
        Me.chkX.UseVisualStyleBackColor = True
        '
        'chkZ
        '
        Me.chkZ.Location = New System.Drawing.Point(65, 20)
        Me.chkZ.Name = "chkZ"
        Me.chkZ.Size = New System.Drawing.Size(45, 17)
        Me.chkZ.TabIndex = 6
        Me.chkZ.Text = "Z"
        Me.chkZ.UseVisualStyleBackColor = True
        '
        'chkY
        '
        Me.chkY.Location = New System.Drawing.Point(120, 20)
        Me.chkY.Name = "chkY"
        Me.chkY.Size = New System.Drawing.Size(45, 17)
        Me.chkY.TabIndex = 7
        Me.chkY.Text = "Y"
        Me.chkY.UseVisualStyleBackColor = True
        '
        'grpFjader
        '
        Me.grpFjader.Controls.Add(Me.lblFjaderX)
        Me.grpFjader.Controls.Add(Me.edtFjaderX)
        Me.grpFjader.Controls.Add(Me.lblFjaderZ)
        Me.grpFjader.Controls.Add(Me.edtFjaderZ)
        Me.grpFjader.Controls.Add(Me.lblFjaderY)
        Me.grpFjader.Controls.Add(Me.edtFjaderY)
        Me.grpFjader.Location = New System.Drawing.Point(12, 122)
        Me.grpFjader.Name = "grpFjader"
        Me.grpFjader.Size = New System.Drawing.Size(190, 100)
        Me.grpFjader.TabIndex = 8
        Me.grpFjader.Text = "Fjädrar"
        Me.grpFjader.TabStop = False
        '
        'lblFjaderX
        '
        Me.lblFjaderX.Location = New System.Drawing.Point(10, 22)
        Me.lblFjaderX.Name = "lblFjaderX"
        Me.lblFjaderX.Size = New System.Drawing.Size(100, 13)
        Me.lblFjaderX.TabIndex = 9
        Me.lblFjaderX.Text = "X [kN/mm]"
        Me.lblFjaderX.AutoSize = True
        '
        'edtFjaderX
        '
        Me.edtFjaderX.Location = New System.Drawing.Point(110, 19)
        Me.edtFjaderX.Name = "edtFjaderX"
        Me.edtFjaderX.Size = New System.Drawing.Size(70, 20)
        Me.edtFjaderX.TabIndex = 10
        Me.edtFjaderX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFjaderZ
        '
        Me.lblFjaderZ.Location = New System.Drawing.Point(10, 48)
        Me.lblFjaderZ.Name = "lblFjaderZ"
        Me.lblFjaderZ.Size = New System.Drawing.Size(100, 13)
        Me.lblFjaderZ.TabIndex = 11
        Me.lblFjaderZ.Text = "Z [kN/mm]"
        Me.lblFjaderZ.AutoSize = True
        '
        'edtFjaderZ
        '
        Me.edtFjaderZ.Location = New System.Drawing.Point(110, 45)
        Me.edtFjaderZ.Name = "edtFjaderZ"
        Me.edtFjaderZ.Size = New System.Drawing.Size(70, 20)
        Me.edtFjaderZ.TabIndex = 12
        Me.edtFjaderZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblFjaderY
        '
        Me.lblFjaderY.Location = New System.Drawing.Point(10, 74)
        Me.lblFjaderY.Name = "lblFjaderY"
        Me.lblFjaderY.Size = New System.Drawing.Size(100, 13)
        Me.lblFjaderY.TabIndex = 13
        Me.lblFjaderY.Text = "Y [kNm/‰]"
        Me.lblFjaderY.AutoSize = True
        '
        'edtFjaderY
        '
        Me.edtFjaderY.Location = New System.Drawing.Point(110, 71)
        Me.edtFjaderY.Name = "edtFjaderY"
        Me.edtFjaderY.Size = New System.Drawing.Size(70, 20)
        Me.edtFjaderY.TabIndex = 14
        Me.edtFjaderY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(117, 232)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 24)
        Me.OKButton.TabIndex = 15
        Me.OKButton.Text = "Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'dlgKnutpunkt
        '
        Me.CancelButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(214, 268)
        Me.Controls.Add(Me.lblX)
        Me.Controls.Add(Me.edtX)
        Me.Controls.Add(Me.lblZ)
        Me.Controls.Add(Me.edtZ)
        Me.Controls.Add(Me.grpUpplag)
        Me.Controls.Add(Me.grpFjader)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "dlgKnutpunkt"
        Me.Text = "Knutpunkt"
        Me.grpUpplag.ResumeLayout(False)
        Me.grpUpplag.PerformLayout()
        Me.grpFjader.ResumeLayout(False)
        Me.grpFjader.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
