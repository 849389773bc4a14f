<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgInformation
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblProjekt = New System.Windows.Forms.Label()
        Me.edtProjekt = New System.Windows.Forms.TextBox()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.edtPosition = New System.Windows.Forms.TextBox()
        Me.lblBeraknadAv = New System.Windows.Forms.Label()
        Me.edtBeraknadAv = New System.Windows.Forms.TextBox()
        Me.lblBeskrivning = New System.Windows.Forms.Label()
        Me.edtBeskrivning = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblProjekt
        '
        Me.lblProjekt.AutoSize = True
        Me.lblProjekt.Location = New System.Drawing.Point(12, 15)
        Me.lblProjekt.Name = "lblProjekt"
        Me.lblProjekt.TabIndex = 0
        Me.lblProjekt.Text = "Projekt"
        '
        'edtProjekt
        '
        Me.edtProjekt.Location = New System.Drawing.Point(110, 12)
        Me.edtProjekt.Name = "edtProjekt"
        Me.edtProjekt.Size = New System.Drawing.Size(300, 20)
        Me.edtProjekt.TabIndex = 1
        '
        'lblPosition
        '
        Me.lblPosition.AutoSize = True
        Me.lblPosition.Location = New System.Drawing.Point(12, 43)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.TabIndex = 2
        Me.lblPosition.Text = "Position"
        '
        'edtPosition
        '
        Me.edtPosition.Location = New System.Drawing.Point(110, 40)
        Me.edtPosition.Name = "edtPosition"
        Me.edtPosition.Size = New System.Drawing.Size(300, 20)
        Me.edtPosition.TabIndex = 3
        '
        'lblBeraknadAv
        '
        Me.lblBeraknadAv.AutoSize = True
        Me.lblBeraknadAv.Location = New System.Drawing.Point(12, 71)
        Me.lblBeraknadAv.Name = "lblBeraknadAv"
        Me.lblBeraknadAv.TabIndex = 4
        Me.lblBeraknadAv.Text = "Beräknad av"
        '
        'edtBeraknadAv
        '
        Me.edtBeraknadAv.Location = New System.Drawing.Point(110, 68)
        Me.edtBeraknadAv.Name = "edtBeraknadAv"
        Me.edtBeraknadAv.Size = New System.Drawing.Size(300, 20)
        Me.edtBeraknadAv.TabIndex = 5
        '
        'lblBeskrivning
        '
        Me.lblBeskrivning.AutoSize = True
        Me.lblBeskrivning.Location = New System.Drawing.Point(12, 99)
        Me.lblBeskrivning.Name = "lblBeskrivning"
        Me.lblBeskrivning.TabIndex = 6
        Me.lblBeskrivning.Text = "Beskrivning"
        '
        'edtBeskrivning
        '
        Me.edtBeskrivning.AcceptsReturn = True
        Me.edtBeskrivning.Location = New System.Drawing.Point(110, 96)
        Me.edtBeskrivning.Multiline = True
        Me.edtBeskrivning.Name = "edtBeskrivning"
        Me.edtBeskrivning.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.edtBeskrivning.Size = New System.Drawing.Size(300, 100)
        Me.edtBeskrivning.TabIndex = 7
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(224, 208)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(90, 26)
        Me.OKButton.TabIndex = 8
        Me.OKButton.Text = "OK"
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Location = New System.Drawing.Point(320, 208)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(90, 26)
        Me.CancelBtn.TabIndex = 9
        Me.CancelBtn.Text = "Avbryt"
        '
        'dlgInformation
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(424, 246)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.edtBeskrivning)
        Me.Controls.Add(Me.lblBeskrivning)
        Me.Controls.Add(Me.edtBeraknadAv)
        Me.Controls.Add(Me.lblBeraknadAv)
        Me.Controls.Add(Me.edtPosition)
        Me.Controls.Add(Me.lblPosition)
        Me.Controls.Add(Me.edtProjekt)
        Me.Controls.Add(Me.lblProjekt)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgInformation"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Information"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblProjekt As System.Windows.Forms.Label
    Friend WithEvents edtProjekt As System.Windows.Forms.TextBox
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents edtPosition As System.Windows.Forms.TextBox
    Friend WithEvents lblBeraknadAv As System.Windows.Forms.Label
    Friend WithEvents edtBeraknadAv As System.Windows.Forms.TextBox
    Friend WithEvents lblBeskrivning As System.Windows.Forms.Label
    Friend WithEvents edtBeskrivning As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
End Class
