<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgArende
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
        Me.lblProgram = New System.Windows.Forms.Label()
        Me.edtProgram = New System.Windows.Forms.TextBox()
        Me.lblKund = New System.Windows.Forms.Label()
        Me.edtKund = New System.Windows.Forms.TextBox()
        Me.lblFil = New System.Windows.Forms.Label()
        Me.edtFil = New System.Windows.Forms.TextBox()
        Me.lblArende = New System.Windows.Forms.Label()
        Me.edtArende = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.CancelBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblProgram
        '
        Me.lblProgram.AutoSize = True
        Me.lblProgram.Location = New System.Drawing.Point(12, 15)
        Me.lblProgram.Name = "lblProgram"
        Me.lblProgram.TabIndex = 0
        Me.lblProgram.Text = "Program"
        '
        'edtProgram
        '
        Me.edtProgram.Location = New System.Drawing.Point(110, 12)
        Me.edtProgram.Name = "edtProgram"
        Me.edtProgram.ReadOnly = True
        Me.edtProgram.Size = New System.Drawing.Size(350, 20)
        Me.edtProgram.TabIndex = 1
        '
        'lblKund
        '
        Me.lblKund.AutoSize = True
        Me.lblKund.Location = New System.Drawing.Point(12, 43)
        Me.lblKund.Name = "lblKund"
        Me.lblKund.TabIndex = 2
        Me.lblKund.Text = "Kund"
        '
        'edtKund
        '
        Me.edtKund.Location = New System.Drawing.Point(110, 40)
        Me.edtKund.Name = "edtKund"
        Me.edtKund.ReadOnly = True
        Me.edtKund.Size = New System.Drawing.Size(350, 20)
        Me.edtKund.TabIndex = 3
        '
        'lblFil
        '
        Me.lblFil.AutoSize = True
        Me.lblFil.Location = New System.Drawing.Point(12, 71)
        Me.lblFil.Name = "lblFil"
        Me.lblFil.TabIndex = 4
        Me.lblFil.Text = "Indatafil"
        '
        'edtFil
        '
        Me.edtFil.Location = New System.Drawing.Point(110, 68)
        Me.edtFil.Name = "edtFil"
        Me.edtFil.ReadOnly = True
        Me.edtFil.Size = New System.Drawing.Size(350, 20)
        Me.edtFil.TabIndex = 5
        '
        'lblArende
        '
        Me.lblArende.AutoSize = True
        Me.lblArende.Location = New System.Drawing.Point(12, 99)
        Me.lblArende.Name = "lblArende"
        Me.lblArende.TabIndex = 6
        Me.lblArende.Text = "Beskriv ärendet"
        '
        'edtArende
        '
        Me.edtArende.AcceptsReturn = True
        Me.edtArende.Location = New System.Drawing.Point(110, 96)
        Me.edtArende.Multiline = True
        Me.edtArende.Name = "edtArende"
        Me.edtArende.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.edtArende.Size = New System.Drawing.Size(350, 150)
        Me.edtArende.TabIndex = 7
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(274, 258)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(90, 26)
        Me.OKButton.TabIndex = 8
        Me.OKButton.Text = "Skicka"
        '
        'CancelBtn
        '
        Me.CancelBtn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CancelBtn.Location = New System.Drawing.Point(370, 258)
        Me.CancelBtn.Name = "CancelBtn"
        Me.CancelBtn.Size = New System.Drawing.Size(90, 26)
        Me.CancelBtn.TabIndex = 9
        Me.CancelBtn.Text = "Avbryt"
        '
        'dlgArende
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CancelBtn
        Me.ClientSize = New System.Drawing.Size(474, 296)
        Me.Controls.Add(Me.CancelBtn)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.edtArende)
        Me.Controls.Add(Me.lblArende)
        Me.Controls.Add(Me.edtFil)
        Me.Controls.Add(Me.lblFil)
        Me.Controls.Add(Me.edtKund)
        Me.Controls.Add(Me.lblKund)
        Me.Controls.Add(Me.edtProgram)
        Me.Controls.Add(Me.lblProgram)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgArende"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ärende"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblProgram As System.Windows.Forms.Label
    Friend WithEvents edtProgram As System.Windows.Forms.TextBox
    Friend WithEvents lblKund As System.Windows.Forms.Label
    Friend WithEvents edtKund As System.Windows.Forms.TextBox
    Friend WithEvents lblFil As System.Windows.Forms.Label
    Friend WithEvents edtFil As System.Windows.Forms.TextBox
    Friend WithEvents lblArende As System.Windows.Forms.Label
    Friend WithEvents edtArende As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents CancelBtn As System.Windows.Forms.Button
End Class
