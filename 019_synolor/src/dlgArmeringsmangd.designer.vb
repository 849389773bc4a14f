<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgArmeringsmangd
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents edtArmUkLager10 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmUkLager9 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmUkLager8 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmUkLager7 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmUkLager6 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmUkLager5 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmUkLager4 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmUkLager3 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmUkLager2 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmUkLager1 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmOkLager10 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmOkLager9 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmOkLager8 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmOkLager7 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmOkLager6 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmOkLager5 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmOkLager4 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmOkLager3 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmOkLager2 As System.Windows.Forms.TextBox
    Friend WithEvents edtArmOkLager1 As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgArmeringsmangd))
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.edtArmUkLager10 = New System.Windows.Forms.TextBox()
        Me.edtArmUkLager9 = New System.Windows.Forms.TextBox()
        Me.edtArmUkLager8 = New System.Windows.Forms.TextBox()
        Me.edtArmUkLager7 = New System.Windows.Forms.TextBox()
        Me.edtArmUkLager6 = New System.Windows.Forms.TextBox()
        Me.edtArmUkLager5 = New System.Windows.Forms.TextBox()
        Me.edtArmUkLager4 = New System.Windows.Forms.TextBox()
        Me.edtArmUkLager3 = New System.Windows.Forms.TextBox()
        Me.edtArmUkLager2 = New System.Windows.Forms.TextBox()
        Me.edtArmUkLager1 = New System.Windows.Forms.TextBox()
        Me.edtArmOkLager10 = New System.Windows.Forms.TextBox()
        Me.edtArmOkLager9 = New System.Windows.Forms.TextBox()
        Me.edtArmOkLager8 = New System.Windows.Forms.TextBox()
        Me.edtArmOkLager7 = New System.Windows.Forms.TextBox()
        Me.edtArmOkLager6 = New System.Windows.Forms.TextBox()
        Me.edtArmOkLager5 = New System.Windows.Forms.TextBox()
        Me.edtArmOkLager4 = New System.Windows.Forms.TextBox()
        Me.edtArmOkLager3 = New System.Windows.Forms.TextBox()
        Me.edtArmOkLager2 = New System.Windows.Forms.TextBox()
        Me.edtArmOkLager1 = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(149, 288)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(93, 25)
        Me.btnBacka.TabIndex = 22
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Location = New System.Drawing.Point(89, 49)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.Size = New System.Drawing.Size(240, 204)
        Me.Picture1.TabIndex = 21
        Me.Picture1.TabStop = False
        '
        'edtArmUkLager10
        '
        Me.edtArmUkLager10.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmUkLager10.Location = New System.Drawing.Point(299, 259)
        Me.edtArmUkLager10.Name = "edtArmUkLager10"
        Me.edtArmUkLager10.Size = New System.Drawing.Size(30, 20)
        Me.edtArmUkLager10.TabIndex = 20
        Me.edtArmUkLager10.Text = "Text20"
        Me.edtArmUkLager10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmUkLager9
        '
        Me.edtArmUkLager9.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmUkLager9.Location = New System.Drawing.Point(267, 259)
        Me.edtArmUkLager9.Name = "edtArmUkLager9"
        Me.edtArmUkLager9.Size = New System.Drawing.Size(30, 20)
        Me.edtArmUkLager9.TabIndex = 19
        Me.edtArmUkLager9.Text = "Text19"
        Me.edtArmUkLager9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmUkLager8
        '
        Me.edtArmUkLager8.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmUkLager8.Location = New System.Drawing.Point(235, 259)
        Me.edtArmUkLager8.Name = "edtArmUkLager8"
        Me.edtArmUkLager8.Size = New System.Drawing.Size(30, 20)
        Me.edtArmUkLager8.TabIndex = 18
        Me.edtArmUkLager8.Text = "Text18"
        Me.edtArmUkLager8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmUkLager7
        '
        Me.edtArmUkLager7.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmUkLager7.Location = New System.Drawing.Point(202, 259)
        Me.edtArmUkLager7.Name = "edtArmUkLager7"
        Me.edtArmUkLager7.Size = New System.Drawing.Size(30, 20)
        Me.edtArmUkLager7.TabIndex = 17
        Me.edtArmUkLager7.Text = "Text17"
        Me.edtArmUkLager7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmUkLager6
        '
        Me.edtArmUkLager6.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmUkLager6.Location = New System.Drawing.Point(170, 259)
        Me.edtArmUkLager6.Name = "edtArmUkLager6"
        Me.edtArmUkLager6.Size = New System.Drawing.Size(30, 20)
        Me.edtArmUkLager6.TabIndex = 16
        Me.edtArmUkLager6.Text = "Text16"
        Me.edtArmUkLager6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmUkLager5
        '
        Me.edtArmUkLager5.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmUkLager5.Location = New System.Drawing.Point(138, 259)
        Me.edtArmUkLager5.Name = "edtArmUkLager5"
        Me.edtArmUkLager5.Size = New System.Drawing.Size(30, 20)
        Me.edtArmUkLager5.TabIndex = 15
        Me.edtArmUkLager5.Text = "Text15"
        Me.edtArmUkLager5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmUkLager4
        '
        Me.edtArmUkLager4.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmUkLager4.Location = New System.Drawing.Point(105, 259)
        Me.edtArmUkLager4.Name = "edtArmUkLager4"
        Me.edtArmUkLager4.Size = New System.Drawing.Size(30, 20)
        Me.edtArmUkLager4.TabIndex = 14
        Me.edtArmUkLager4.Text = "Text14"
        Me.edtArmUkLager4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmUkLager3
        '
        Me.edtArmUkLager3.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmUkLager3.Location = New System.Drawing.Point(73, 259)
        Me.edtArmUkLager3.Name = "edtArmUkLager3"
        Me.edtArmUkLager3.Size = New System.Drawing.Size(30, 20)
        Me.edtArmUkLager3.TabIndex = 13
        Me.edtArmUkLager3.Text = "Text13"
        Me.edtArmUkLager3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmUkLager2
        '
        Me.edtArmUkLager2.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmUkLager2.Location = New System.Drawing.Point(40, 259)
        Me.edtArmUkLager2.Name = "edtArmUkLager2"
        Me.edtArmUkLager2.Size = New System.Drawing.Size(30, 20)
        Me.edtArmUkLager2.TabIndex = 12
        Me.edtArmUkLager2.Text = "Text12"
        Me.edtArmUkLager2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmUkLager1
        '
        Me.edtArmUkLager1.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmUkLager1.Location = New System.Drawing.Point(8, 259)
        Me.edtArmUkLager1.Name = "edtArmUkLager1"
        Me.edtArmUkLager1.Size = New System.Drawing.Size(30, 20)
        Me.edtArmUkLager1.TabIndex = 11
        Me.edtArmUkLager1.Text = "Text11"
        Me.edtArmUkLager1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmOkLager10
        '
        Me.edtArmOkLager10.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager10.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmOkLager10.Location = New System.Drawing.Point(299, 16)
        Me.edtArmOkLager10.Name = "edtArmOkLager10"
        Me.edtArmOkLager10.Size = New System.Drawing.Size(30, 20)
        Me.edtArmOkLager10.TabIndex = 10
        Me.edtArmOkLager10.Text = "Text10"
        Me.edtArmOkLager10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmOkLager9
        '
        Me.edtArmOkLager9.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmOkLager9.Location = New System.Drawing.Point(267, 16)
        Me.edtArmOkLager9.Name = "edtArmOkLager9"
        Me.edtArmOkLager9.Size = New System.Drawing.Size(30, 20)
        Me.edtArmOkLager9.TabIndex = 9
        Me.edtArmOkLager9.Text = "Text9"
        Me.edtArmOkLager9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmOkLager8
        '
        Me.edtArmOkLager8.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmOkLager8.Location = New System.Drawing.Point(235, 16)
        Me.edtArmOkLager8.Name = "edtArmOkLager8"
        Me.edtArmOkLager8.Size = New System.Drawing.Size(30, 20)
        Me.edtArmOkLager8.TabIndex = 8
        Me.edtArmOkLager8.Text = "Text8"
        Me.edtArmOkLager8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmOkLager7
        '
        Me.edtArmOkLager7.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmOkLager7.Location = New System.Drawing.Point(202, 16)
        Me.edtArmOkLager7.Name = "edtArmOkLager7"
        Me.edtArmOkLager7.Size = New System.Drawing.Size(30, 20)
        Me.edtArmOkLager7.TabIndex = 7
        Me.edtArmOkLager7.Text = "Text7"
        Me.edtArmOkLager7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmOkLager6
        '
        Me.edtArmOkLager6.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmOkLager6.Location = New System.Drawing.Point(170, 16)
        Me.edtArmOkLager6.Name = "edtArmOkLager6"
        Me.edtArmOkLager6.Size = New System.Drawing.Size(30, 20)
        Me.edtArmOkLager6.TabIndex = 6
        Me.edtArmOkLager6.Text = "Text6"
        Me.edtArmOkLager6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmOkLager5
        '
        Me.edtArmOkLager5.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmOkLager5.Location = New System.Drawing.Point(138, 16)
        Me.edtArmOkLager5.Name = "edtArmOkLager5"
        Me.edtArmOkLager5.Size = New System.Drawing.Size(30, 20)
        Me.edtArmOkLager5.TabIndex = 5
        Me.edtArmOkLager5.Text = "Text5"
        Me.edtArmOkLager5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmOkLager4
        '
        Me.edtArmOkLager4.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmOkLager4.Location = New System.Drawing.Point(105, 16)
        Me.edtArmOkLager4.Name = "edtArmOkLager4"
        Me.edtArmOkLager4.Size = New System.Drawing.Size(30, 20)
        Me.edtArmOkLager4.TabIndex = 4
        Me.edtArmOkLager4.Text = "Text4"
        Me.edtArmOkLager4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmOkLager3
        '
        Me.edtArmOkLager3.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmOkLager3.Location = New System.Drawing.Point(73, 16)
        Me.edtArmOkLager3.Name = "edtArmOkLager3"
        Me.edtArmOkLager3.Size = New System.Drawing.Size(30, 20)
        Me.edtArmOkLager3.TabIndex = 3
        Me.edtArmOkLager3.Text = "Text3"
        Me.edtArmOkLager3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmOkLager2
        '
        Me.edtArmOkLager2.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmOkLager2.Location = New System.Drawing.Point(40, 16)
        Me.edtArmOkLager2.Name = "edtArmOkLager2"
        Me.edtArmOkLager2.Size = New System.Drawing.Size(30, 20)
        Me.edtArmOkLager2.TabIndex = 2
        Me.edtArmOkLager2.Text = "Text2"
        Me.edtArmOkLager2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtArmOkLager1
        '
        Me.edtArmOkLager1.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtArmOkLager1.Location = New System.Drawing.Point(8, 16)
        Me.edtArmOkLager1.Name = "edtArmOkLager1"
        Me.edtArmOkLager1.Size = New System.Drawing.Size(30, 20)
        Me.edtArmOkLager1.TabIndex = 1
        Me.edtArmOkLager1.Text = "200"
        Me.edtArmOkLager1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(248, 288)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(81, 25)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Nästa >"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 49)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(66, 74)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Här anger du antal järn för balkar och delning för plattor."
        '
        'dlgArmeringsmangd
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(342, 325)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.edtArmUkLager10)
        Me.Controls.Add(Me.edtArmUkLager9)
        Me.Controls.Add(Me.edtArmUkLager8)
        Me.Controls.Add(Me.edtArmUkLager7)
        Me.Controls.Add(Me.edtArmUkLager6)
        Me.Controls.Add(Me.edtArmUkLager5)
        Me.Controls.Add(Me.edtArmUkLager4)
        Me.Controls.Add(Me.edtArmUkLager3)
        Me.Controls.Add(Me.edtArmUkLager2)
        Me.Controls.Add(Me.edtArmUkLager1)
        Me.Controls.Add(Me.edtArmOkLager10)
        Me.Controls.Add(Me.edtArmOkLager9)
        Me.Controls.Add(Me.edtArmOkLager8)
        Me.Controls.Add(Me.edtArmOkLager7)
        Me.Controls.Add(Me.edtArmOkLager6)
        Me.Controls.Add(Me.edtArmOkLager5)
        Me.Controls.Add(Me.edtArmOkLager4)
        Me.Controls.Add(Me.edtArmOkLager3)
        Me.Controls.Add(Me.edtArmOkLager2)
        Me.Controls.Add(Me.edtArmOkLager1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgArmeringsmangd"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Armeringsmängd"
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
