<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgIyArea
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    'Inget att modifiera nedan. Detta krävs av Windows Form Designer.
    'Det går inte att modifiera det med Windows Form Designer.
    'Använd Kodredigerare för att modifiera det.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgIyArea))
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.edtIy = New System.Windows.Forms.TextBox()
        Me.edtArea = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.edtEmodul = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblIy = New System.Windows.Forms.Label()
        Me.lblArea = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(27, 92)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(84, 24)
        Me.btnBacka.TabIndex = 4
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        Me.edtIy.BackColor = System.Drawing.SystemColors.Window
        Me.edtIy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtIy.Location = New System.Drawing.Point(61, 64)
        Me.edtIy.Name = "edtIy"
        Me.edtIy.Size = New System.Drawing.Size(62, 20)
        Me.edtIy.TabIndex = 3
        Me.edtIy.Text = "Text1"
        Me.edtIy.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edtArea.BackColor = System.Drawing.SystemColors.Window
        Me.edtArea.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArea.Location = New System.Drawing.Point(61, 38)
        Me.edtArea.Name = "edtArea"
        Me.edtArea.Size = New System.Drawing.Size(62, 20)
        Me.edtArea.TabIndex = 2
        Me.edtArea.Text = "Text1"
        Me.edtArea.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(117, 92)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Nästa >"
        Me.OKButton.UseVisualStyleBackColor = True
        Me.edtEmodul.BackColor = System.Drawing.SystemColors.Window
        Me.edtEmodul.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtEmodul.Location = New System.Drawing.Point(61, 12)
        Me.edtEmodul.Name = "edtEmodul"
        Me.edtEmodul.Size = New System.Drawing.Size(62, 20)
        Me.edtEmodul.TabIndex = 1
        Me.edtEmodul.Text = "Text1"
        Me.edtEmodul.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(129, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 13)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "10^-8*m4"
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(129, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "10^-4*m²"
        Me.lblIy.AutoSize = True
        Me.lblIy.BackColor = System.Drawing.SystemColors.Control
        Me.lblIy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblIy.Location = New System.Drawing.Point(12, 67)
        Me.lblIy.Name = "lblIy"
        Me.lblIy.Size = New System.Drawing.Size(15, 13)
        Me.lblIy.TabIndex = 8
        Me.lblIy.Text = "Iy"
        Me.lblArea.AutoSize = True
        Me.lblArea.BackColor = System.Drawing.SystemColors.Control
        Me.lblArea.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblArea.Location = New System.Drawing.Point(12, 41)
        Me.lblArea.Name = "lblArea"
        Me.lblArea.Size = New System.Drawing.Size(29, 13)
        Me.lblArea.TabIndex = 7
        Me.lblArea.Text = "Area"
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "E-modul"
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(129, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(28, 13)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "GPa"
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(213, 128)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.edtIy)
        Me.Controls.Add(Me.edtArea)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.edtEmodul)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblIy)
        Me.Controls.Add(Me.lblArea)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgIyArea"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Area/Iy"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents edtIy As System.Windows.Forms.TextBox
    Friend WithEvents edtArea As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents edtEmodul As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblIy As System.Windows.Forms.Label
    Friend WithEvents lblArea As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
