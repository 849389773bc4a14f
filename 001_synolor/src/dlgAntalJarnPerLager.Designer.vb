<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgAntalJarnPerLager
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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgAntalJarnPerLager))
        Me.btnBacka = New System.Windows.Forms.Button()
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
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.btnBacka, "btnBacka")
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'edtArmUkLager10
        '
        Me.edtArmUkLager10.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager10.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmUkLager10, "edtArmUkLager10")
        Me.edtArmUkLager10.Name = "edtArmUkLager10"
        '
        'edtArmUkLager9
        '
        Me.edtArmUkLager9.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager9.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmUkLager9, "edtArmUkLager9")
        Me.edtArmUkLager9.Name = "edtArmUkLager9"
        '
        'edtArmUkLager8
        '
        Me.edtArmUkLager8.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager8.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmUkLager8, "edtArmUkLager8")
        Me.edtArmUkLager8.Name = "edtArmUkLager8"
        '
        'edtArmUkLager7
        '
        Me.edtArmUkLager7.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager7.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmUkLager7, "edtArmUkLager7")
        Me.edtArmUkLager7.Name = "edtArmUkLager7"
        '
        'edtArmUkLager6
        '
        Me.edtArmUkLager6.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager6.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmUkLager6, "edtArmUkLager6")
        Me.edtArmUkLager6.Name = "edtArmUkLager6"
        '
        'edtArmUkLager5
        '
        Me.edtArmUkLager5.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager5.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmUkLager5, "edtArmUkLager5")
        Me.edtArmUkLager5.Name = "edtArmUkLager5"
        '
        'edtArmUkLager4
        '
        Me.edtArmUkLager4.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager4.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmUkLager4, "edtArmUkLager4")
        Me.edtArmUkLager4.Name = "edtArmUkLager4"
        '
        'edtArmUkLager3
        '
        Me.edtArmUkLager3.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager3.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmUkLager3, "edtArmUkLager3")
        Me.edtArmUkLager3.Name = "edtArmUkLager3"
        '
        'edtArmUkLager2
        '
        Me.edtArmUkLager2.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager2.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmUkLager2, "edtArmUkLager2")
        Me.edtArmUkLager2.Name = "edtArmUkLager2"
        '
        'edtArmUkLager1
        '
        Me.edtArmUkLager1.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmUkLager1.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmUkLager1, "edtArmUkLager1")
        Me.edtArmUkLager1.Name = "edtArmUkLager1"
        '
        'edtArmOkLager10
        '
        Me.edtArmOkLager10.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager10.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmOkLager10, "edtArmOkLager10")
        Me.edtArmOkLager10.Name = "edtArmOkLager10"
        '
        'edtArmOkLager9
        '
        Me.edtArmOkLager9.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager9.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmOkLager9, "edtArmOkLager9")
        Me.edtArmOkLager9.Name = "edtArmOkLager9"
        '
        'edtArmOkLager8
        '
        Me.edtArmOkLager8.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager8.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmOkLager8, "edtArmOkLager8")
        Me.edtArmOkLager8.Name = "edtArmOkLager8"
        '
        'edtArmOkLager7
        '
        Me.edtArmOkLager7.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager7.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmOkLager7, "edtArmOkLager7")
        Me.edtArmOkLager7.Name = "edtArmOkLager7"
        '
        'edtArmOkLager6
        '
        Me.edtArmOkLager6.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager6.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmOkLager6, "edtArmOkLager6")
        Me.edtArmOkLager6.Name = "edtArmOkLager6"
        '
        'edtArmOkLager5
        '
        Me.edtArmOkLager5.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager5.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmOkLager5, "edtArmOkLager5")
        Me.edtArmOkLager5.Name = "edtArmOkLager5"
        '
        'edtArmOkLager4
        '
        Me.edtArmOkLager4.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager4.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmOkLager4, "edtArmOkLager4")
        Me.edtArmOkLager4.Name = "edtArmOkLager4"
        '
        'edtArmOkLager3
        '
        Me.edtArmOkLager3.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager3.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmOkLager3, "edtArmOkLager3")
        Me.edtArmOkLager3.Name = "edtArmOkLager3"
        '
        'edtArmOkLager2
        '
        Me.edtArmOkLager2.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager2.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmOkLager2, "edtArmOkLager2")
        Me.edtArmOkLager2.Name = "edtArmOkLager2"
        '
        'edtArmOkLager1
        '
        Me.edtArmOkLager1.BackColor = System.Drawing.SystemColors.Window
        Me.edtArmOkLager1.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtArmOkLager1, "edtArmOkLager1")
        Me.edtArmOkLager1.Name = "edtArmOkLager1"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.OKButton, "OKButton")
        Me.OKButton.Name = "OKButton"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Picture1, "Picture1")
        Me.Picture1.Name = "Picture1"
        Me.Picture1.TabStop = False
        '
        'dlgAntalJarnPerLager
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        resources.ApplyResources(Me, "$this")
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
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgAntalJarnPerLager"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btnBacka As Button
    Friend WithEvents Picture1 As PictureBox
    Friend WithEvents edtArmUkLager10 As TextBox
    Friend WithEvents edtArmUkLager9 As TextBox
    Friend WithEvents edtArmUkLager8 As TextBox
    Friend WithEvents edtArmUkLager7 As TextBox
    Friend WithEvents edtArmUkLager6 As TextBox
    Friend WithEvents edtArmUkLager5 As TextBox
    Friend WithEvents edtArmUkLager4 As TextBox
    Friend WithEvents edtArmUkLager3 As TextBox
    Friend WithEvents edtArmUkLager2 As TextBox
    Friend WithEvents edtArmUkLager1 As TextBox
    Friend WithEvents edtArmOkLager10 As TextBox
    Friend WithEvents edtArmOkLager9 As TextBox
    Friend WithEvents edtArmOkLager8 As TextBox
    Friend WithEvents edtArmOkLager7 As TextBox
    Friend WithEvents edtArmOkLager6 As TextBox
    Friend WithEvents edtArmOkLager5 As TextBox
    Friend WithEvents edtArmOkLager4 As TextBox
    Friend WithEvents edtArmOkLager3 As TextBox
    Friend WithEvents edtArmOkLager2 As TextBox
    Friend WithEvents edtArmOkLager1 As TextBox
    Friend WithEvents OKButton As Button
    Friend WithEvents Label1 As Label
End Class
