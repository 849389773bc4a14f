<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgParam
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

    Friend WithEvents Frame4 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAl12d As System.Windows.Forms.CheckBox
    Friend WithEvents chkDragningVinkelrat As System.Windows.Forms.CheckBox
    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents edtBockningsRadie As System.Windows.Forms.TextBox
    Friend WithEvents edtSkarPerBygel As System.Windows.Forms.TextBox
    Friend WithEvents edtBetaBygel As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtZetaOk As System.Windows.Forms.TextBox
    Friend WithEvents edtZetaUk As System.Windows.Forms.TextBox
    Friend WithEvents edtkt As System.Windows.Forms.TextBox
    Friend WithEvents edtwkmaxok As System.Windows.Forms.TextBox
    Friend WithEvents edtwkmaxuk As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents edtTeta As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents edtFieffVB As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtFieffVA As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Private ToolTipText As New System.Windows.Forms.ToolTip

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgParam))
        Me.Frame4 = New System.Windows.Forms.GroupBox()
        Me.chkAl12d = New System.Windows.Forms.CheckBox()
        Me.chkDragningVinkelrat = New System.Windows.Forms.CheckBox()
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.edtTeta = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.edtBockningsRadie = New System.Windows.Forms.TextBox()
        Me.edtSkarPerBygel = New System.Windows.Forms.TextBox()
        Me.edtBetaBygel = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.edtZetaOk = New System.Windows.Forms.TextBox()
        Me.edtZetaUk = New System.Windows.Forms.TextBox()
        Me.edtkt = New System.Windows.Forms.TextBox()
        Me.edtwkmaxok = New System.Windows.Forms.TextBox()
        Me.edtwkmaxuk = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.edtFieffVB = New System.Windows.Forms.TextBox()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.edtFieffVA = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Frame4.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame4
        '
        resources.ApplyResources(Me.Frame4, "Frame4")
        Me.Frame4.BackColor = System.Drawing.SystemColors.Control
        Me.Frame4.Controls.Add(Me.chkAl12d)
        Me.Frame4.Controls.Add(Me.chkDragningVinkelrat)
        Me.Frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame4.Name = "Frame4"
        Me.Frame4.TabStop = False
        '
        'chkAl12d
        '
        resources.ApplyResources(Me.chkAl12d, "chkAl15d")
        Me.chkAl12d.BackColor = System.Drawing.SystemColors.Control
        Me.chkAl12d.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkAl12d.Name = "chkAl15d"
        Me.chkAl12d.UseVisualStyleBackColor = True
        '
        'chkDragningVinkelrat
        '
        resources.ApplyResources(Me.chkDragningVinkelrat, "chkDragningVinkelrat")
        Me.chkDragningVinkelrat.BackColor = System.Drawing.SystemColors.Control
        Me.chkDragningVinkelrat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkDragningVinkelrat.Name = "chkDragningVinkelrat"
        Me.chkDragningVinkelrat.UseVisualStyleBackColor = True
        '
        'Frame3
        '
        resources.ApplyResources(Me.Frame3, "Frame3")
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.Label24)
        Me.Frame3.Controls.Add(Me.Label23)
        Me.Frame3.Controls.Add(Me.edtTeta)
        Me.Frame3.Controls.Add(Me.Label20)
        Me.Frame3.Controls.Add(Me.edtBockningsRadie)
        Me.Frame3.Controls.Add(Me.edtSkarPerBygel)
        Me.Frame3.Controls.Add(Me.edtBetaBygel)
        Me.Frame3.Controls.Add(Me.Label18)
        Me.Frame3.Controls.Add(Me.Label16)
        Me.Frame3.Controls.Add(Me.Label13)
        Me.Frame3.Controls.Add(Me.Label12)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Name = "Frame3"
        Me.Frame3.TabStop = False
        '
        'Label24
        '
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Name = "Label24"
        '
        'Label23
        '
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Name = "Label23"
        '
        'edtTeta
        '
        resources.ApplyResources(Me.edtTeta, "edtTeta")
        Me.edtTeta.Name = "edtTeta"
        '
        'Label20
        '
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.Name = "Label20"
        '
        'edtBockningsRadie
        '
        resources.ApplyResources(Me.edtBockningsRadie, "edtBockningsRadie")
        Me.edtBockningsRadie.BackColor = System.Drawing.SystemColors.Window
        Me.edtBockningsRadie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBockningsRadie.Name = "edtBockningsRadie"
        '
        'edtSkarPerBygel
        '
        resources.ApplyResources(Me.edtSkarPerBygel, "edtSkarPerBygel")
        Me.edtSkarPerBygel.BackColor = System.Drawing.SystemColors.Window
        Me.edtSkarPerBygel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtSkarPerBygel.Name = "edtSkarPerBygel"
        '
        'edtBetaBygel
        '
        resources.ApplyResources(Me.edtBetaBygel, "edtBetaBygel")
        Me.edtBetaBygel.BackColor = System.Drawing.SystemColors.Window
        Me.edtBetaBygel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBetaBygel.Name = "edtBetaBygel"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Name = "Label18"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Name = "Label16"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Name = "Label13"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Name = "Label12"
        '
        'Frame1
        '
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Label14)
        Me.Frame1.Controls.Add(Me.Label8)
        Me.Frame1.Controls.Add(Me.edtZetaOk)
        Me.Frame1.Controls.Add(Me.edtZetaUk)
        Me.Frame1.Controls.Add(Me.edtkt)
        Me.Frame1.Controls.Add(Me.edtwkmaxok)
        Me.Frame1.Controls.Add(Me.edtwkmaxuk)
        Me.Frame1.Controls.Add(Me.Label9)
        Me.Frame1.Controls.Add(Me.Label15)
        Me.Frame1.Controls.Add(Me.Label4)
        Me.Frame1.Controls.Add(Me.Label1)
        Me.Frame1.Controls.Add(Me.Label2)
        Me.Frame1.Controls.Add(Me.Label3)
        Me.Frame1.Controls.Add(Me.Label5)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Name = "Label8"
        '
        'edtZetaOk
        '
        resources.ApplyResources(Me.edtZetaOk, "edtZetaOk")
        Me.edtZetaOk.BackColor = System.Drawing.SystemColors.Window
        Me.edtZetaOk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZetaOk.Name = "edtZetaOk"
        '
        'edtZetaUk
        '
        resources.ApplyResources(Me.edtZetaUk, "edtZetaUk")
        Me.edtZetaUk.BackColor = System.Drawing.SystemColors.Window
        Me.edtZetaUk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtZetaUk.Name = "edtZetaUk"
        '
        'edtkt
        '
        resources.ApplyResources(Me.edtkt, "edtkt")
        Me.edtkt.BackColor = System.Drawing.SystemColors.Window
        Me.edtkt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtkt.Name = "edtkt"
        '
        'edtwkmaxok
        '
        resources.ApplyResources(Me.edtwkmaxok, "edtwkmaxok")
        Me.edtwkmaxok.BackColor = System.Drawing.SystemColors.Window
        Me.edtwkmaxok.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtwkmaxok.Name = "edtwkmaxok"
        '
        'edtwkmaxuk
        '
        resources.ApplyResources(Me.edtwkmaxuk, "edtwkmaxuk")
        Me.edtwkmaxuk.BackColor = System.Drawing.SystemColors.Window
        Me.edtwkmaxuk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtwkmaxuk.Name = "edtwkmaxuk"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Name = "Label9"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Name = "Label15"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'edtFieffVB
        '
        resources.ApplyResources(Me.edtFieffVB, "edtFieffVB")
        Me.edtFieffVB.Name = "edtFieffVB"
        '
        'btnBacka
        '
        resources.ApplyResources(Me.btnBacka, "btnBacka")
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.UseVisualStyleBackColor = True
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
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.edtFieffVA)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'edtFieffVA
        '
        resources.ApplyResources(Me.edtFieffVA, "edtFieffVA")
        Me.edtFieffVA.Name = "edtFieffVA"
        '
        'Label21
        '
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.Name = "Label21"
        '
        'dlgParam
        '
        resources.ApplyResources(Me, "$this")
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.Controls.Add(Me.edtFieffVB)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame4)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgParam"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Frame4.ResumeLayout(False)
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
