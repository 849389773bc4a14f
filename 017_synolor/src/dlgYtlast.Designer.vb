<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgYtlast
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
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnListaEgenvikter As System.Windows.Forms.Button
    Friend WithEvents edtQkf As System.Windows.Forms.TextBox
    Friend WithEvents edtQkb As System.Windows.Forms.TextBox
    Friend WithEvents edtGk As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtRady2 As System.Windows.Forms.TextBox
    Friend WithEvents edtRadx2 As System.Windows.Forms.TextBox
    Friend WithEvents edtRady1 As System.Windows.Forms.TextBox
    Friend WithEvents edtRadx1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgYtlast))
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me.btnListaEgenvikter = New System.Windows.Forms.Button()
        Me.edtQkf = New System.Windows.Forms.TextBox()
        Me.edtQkb = New System.Windows.Forms.TextBox()
        Me.edtGk = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.edtRady2 = New System.Windows.Forms.TextBox()
        Me.edtRadx2 = New System.Windows.Forms.TextBox()
        Me.edtRady1 = New System.Windows.Forms.TextBox()
        Me.edtRadx1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(12, 125)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(84, 24)
        Me.btnDelete.TabIndex = 9
        Me.btnDelete.Text = "&Ta bort"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(203, 125)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.btnListaEgenvikter)
        Me.Frame2.Controls.Add(Me.edtQkf)
        Me.Frame2.Controls.Add(Me.edtQkb)
        Me.Frame2.Controls.Add(Me.edtGk)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(132, 13)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Size = New System.Drawing.Size(155, 106)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Last [kN/m²]"
        '
        'btnListaEgenvikter
        '
        Me.btnListaEgenvikter.BackColor = System.Drawing.SystemColors.Control
        Me.btnListaEgenvikter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnListaEgenvikter.Location = New System.Drawing.Point(120, 23)
        Me.btnListaEgenvikter.Name = "btnListaEgenvikter"
        Me.btnListaEgenvikter.Size = New System.Drawing.Size(24, 20)
        Me.btnListaEgenvikter.TabIndex = 6
        Me.btnListaEgenvikter.Text = ">>"
        Me.btnListaEgenvikter.UseVisualStyleBackColor = True
        '
        'edtQkf
        '
        Me.edtQkf.BackColor = System.Drawing.SystemColors.Window
        Me.edtQkf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtQkf.Location = New System.Drawing.Point(73, 73)
        Me.edtQkf.Name = "edtQkf"
        Me.edtQkf.Size = New System.Drawing.Size(41, 20)
        Me.edtQkf.TabIndex = 8
        Me.edtQkf.Text = "Text3"
        Me.edtQkf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtQkb
        '
        Me.edtQkb.BackColor = System.Drawing.SystemColors.Window
        Me.edtQkb.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtQkb.Location = New System.Drawing.Point(73, 49)
        Me.edtQkb.Name = "edtQkb"
        Me.edtQkb.Size = New System.Drawing.Size(41, 20)
        Me.edtQkb.TabIndex = 7
        Me.edtQkb.Text = "Text2"
        Me.edtQkb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtGk
        '
        Me.edtGk.BackColor = System.Drawing.SystemColors.Window
        Me.edtGk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtGk.Location = New System.Drawing.Point(73, 24)
        Me.edtGk.Name = "edtGk"
        Me.edtGk.Size = New System.Drawing.Size(41, 20)
        Me.edtGk.TabIndex = 5
        Me.edtGk.Text = "Text1"
        Me.edtGk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Fri"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 49)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Bunden"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Egenvikt"
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtRady2)
        Me.Frame1.Controls.Add(Me.edtRadx2)
        Me.Frame1.Controls.Add(Me.edtRady1)
        Me.Frame1.Controls.Add(Me.edtRadx1)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(12, 12)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(114, 106)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Placering"
        '
        'edtRady2
        '
        Me.edtRady2.BackColor = System.Drawing.SystemColors.Window
        Me.edtRady2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtRady2.Location = New System.Drawing.Point(73, 57)
        Me.edtRady2.Name = "edtRady2"
        Me.edtRady2.Size = New System.Drawing.Size(25, 20)
        Me.edtRady2.TabIndex = 4
        Me.edtRady2.Text = "Text7"
        Me.edtRady2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtRadx2
        '
        Me.edtRadx2.BackColor = System.Drawing.SystemColors.Window
        Me.edtRadx2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtRadx2.Location = New System.Drawing.Point(73, 32)
        Me.edtRadx2.Name = "edtRadx2"
        Me.edtRadx2.Size = New System.Drawing.Size(25, 20)
        Me.edtRadx2.TabIndex = 2
        Me.edtRadx2.Text = "Text6"
        Me.edtRadx2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtRady1
        '
        Me.edtRady1.BackColor = System.Drawing.SystemColors.Window
        Me.edtRady1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtRady1.Location = New System.Drawing.Point(40, 57)
        Me.edtRady1.Name = "edtRady1"
        Me.edtRady1.Size = New System.Drawing.Size(25, 20)
        Me.edtRady1.TabIndex = 3
        Me.edtRady1.Text = "Text5"
        Me.edtRady1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtRadx1
        '
        Me.edtRadx1.BackColor = System.Drawing.SystemColors.Window
        Me.edtRadx1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtRadx1.Location = New System.Drawing.Point(40, 32)
        Me.edtRadx1.Name = "edtRadx1"
        Me.edtRadx1.Size = New System.Drawing.Size(25, 20)
        Me.edtRadx1.TabIndex = 1
        Me.edtRadx1.Text = "Text4"
        Me.edtRadx1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(73, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "till"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(40, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "från"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "ylinje"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "xlinje"
        '
        'dlgYtlast
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(299, 161)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgYtlast"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Ytlast"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
