<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTvarsnitt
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
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents Picture1 As System.Windows.Forms.PictureBox
    Friend WithEvents edttsuk As System.Windows.Forms.TextBox
    Friend WithEvents edttsok As System.Windows.Forms.TextBox
    Friend WithEvents edttfuk As System.Windows.Forms.TextBox
    Friend WithEvents edtbfuk As System.Windows.Forms.TextBox
    Friend WithEvents edttfok As System.Windows.Forms.TextBox
    Friend WithEvents edtbfok As System.Windows.Forms.TextBox
    Friend WithEvents edtbw As System.Windows.Forms.TextBox
    Friend WithEvents edth As System.Windows.Forms.TextBox
    Friend WithEvents cmbTvrTyp As System.Windows.Forms.ComboBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents lblTvrTyp As System.Windows.Forms.Label
    Friend WithEvents Enhet_0 As System.Windows.Forms.Label
    Friend WithEvents Enhet_1 As System.Windows.Forms.Label
    Friend WithEvents lblts As System.Windows.Forms.Label
    Friend WithEvents lblft As System.Windows.Forms.Label
    Friend WithEvents lblfb As System.Windows.Forms.Label
    Friend WithEvents lblbw As System.Windows.Forms.Label
    Friend WithEvents lblh As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgTvarsnitt))
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.Picture1 = New System.Windows.Forms.PictureBox()
        Me.edttsuk = New System.Windows.Forms.TextBox()
        Me.edttsok = New System.Windows.Forms.TextBox()
        Me.edttfuk = New System.Windows.Forms.TextBox()
        Me.edtbfuk = New System.Windows.Forms.TextBox()
        Me.edttfok = New System.Windows.Forms.TextBox()
        Me.edtbfok = New System.Windows.Forms.TextBox()
        Me.edtbw = New System.Windows.Forms.TextBox()
        Me.edth = New System.Windows.Forms.TextBox()
        Me.cmbTvrTyp = New System.Windows.Forms.ComboBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.lblTvrTyp = New System.Windows.Forms.Label()
        Me.Enhet_0 = New System.Windows.Forms.Label()
        Me.Enhet_1 = New System.Windows.Forms.Label()
        Me.lblts = New System.Windows.Forms.Label()
        Me.lblft = New System.Windows.Forms.Label()
        Me.lblfb = New System.Windows.Forms.Label()
        Me.lblbw = New System.Windows.Forms.Label()
        Me.lblh = New System.Windows.Forms.Label()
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
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.Picture1, "Picture1")
        Me.Picture1.Name = "Picture1"
        Me.Picture1.TabStop = False
        '
        'edttsuk
        '
        Me.edttsuk.BackColor = System.Drawing.SystemColors.Window
        Me.edttsuk.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edttsuk, "edttsuk")
        Me.edttsuk.Name = "edttsuk"
        '
        'edttsok
        '
        Me.edttsok.BackColor = System.Drawing.SystemColors.Window
        Me.edttsok.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edttsok, "edttsok")
        Me.edttsok.Name = "edttsok"
        '
        'edttfuk
        '
        Me.edttfuk.BackColor = System.Drawing.SystemColors.Window
        Me.edttfuk.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edttfuk, "edttfuk")
        Me.edttfuk.Name = "edttfuk"
        '
        'edtbfuk
        '
        Me.edtbfuk.BackColor = System.Drawing.SystemColors.Window
        Me.edtbfuk.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtbfuk, "edtbfuk")
        Me.edtbfuk.Name = "edtbfuk"
        '
        'edttfok
        '
        Me.edttfok.BackColor = System.Drawing.SystemColors.Window
        Me.edttfok.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edttfok, "edttfok")
        Me.edttfok.Name = "edttfok"
        '
        'edtbfok
        '
        Me.edtbfok.BackColor = System.Drawing.SystemColors.Window
        Me.edtbfok.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtbfok, "edtbfok")
        Me.edtbfok.Name = "edtbfok"
        '
        'edtbw
        '
        Me.edtbw.BackColor = System.Drawing.SystemColors.Window
        Me.edtbw.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtbw, "edtbw")
        Me.edtbw.Name = "edtbw"
        '
        'edth
        '
        Me.edth.BackColor = System.Drawing.SystemColors.Window
        Me.edth.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edth, "edth")
        Me.edth.Name = "edth"
        '
        'cmbTvrTyp
        '
        Me.cmbTvrTyp.BackColor = System.Drawing.SystemColors.Window
        Me.cmbTvrTyp.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.cmbTvrTyp, "cmbTvrTyp")
        Me.cmbTvrTyp.Name = "cmbTvrTyp"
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
        'lblTvrTyp
        '
        resources.ApplyResources(Me.lblTvrTyp, "lblTvrTyp")
        Me.lblTvrTyp.BackColor = System.Drawing.SystemColors.Control
        Me.lblTvrTyp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTvrTyp.Name = "lblTvrTyp"
        '
        'Enhet_0
        '
        resources.ApplyResources(Me.Enhet_0, "Enhet_0")
        Me.Enhet_0.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_0.Name = "Enhet_0"
        '
        'Enhet_1
        '
        resources.ApplyResources(Me.Enhet_1, "Enhet_1")
        Me.Enhet_1.BackColor = System.Drawing.SystemColors.Control
        Me.Enhet_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Enhet_1.Name = "Enhet_1"
        '
        'lblts
        '
        resources.ApplyResources(Me.lblts, "lblts")
        Me.lblts.BackColor = System.Drawing.SystemColors.Control
        Me.lblts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblts.Name = "lblts"
        '
        'lblft
        '
        resources.ApplyResources(Me.lblft, "lblft")
        Me.lblft.BackColor = System.Drawing.SystemColors.Control
        Me.lblft.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblft.Name = "lblft"
        '
        'lblfb
        '
        resources.ApplyResources(Me.lblfb, "lblfb")
        Me.lblfb.BackColor = System.Drawing.SystemColors.Control
        Me.lblfb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblfb.Name = "lblfb"
        '
        'lblbw
        '
        resources.ApplyResources(Me.lblbw, "lblbw")
        Me.lblbw.BackColor = System.Drawing.SystemColors.Control
        Me.lblbw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblbw.Name = "lblbw"
        '
        'lblh
        '
        resources.ApplyResources(Me.lblh, "lblh")
        Me.lblh.BackColor = System.Drawing.SystemColors.Control
        Me.lblh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblh.Name = "lblh"
        '
        'dlgTvarsnitt
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.Picture1)
        Me.Controls.Add(Me.edttsuk)
        Me.Controls.Add(Me.edttsok)
        Me.Controls.Add(Me.edttfuk)
        Me.Controls.Add(Me.edtbfuk)
        Me.Controls.Add(Me.edttfok)
        Me.Controls.Add(Me.edtbfok)
        Me.Controls.Add(Me.edtbw)
        Me.Controls.Add(Me.edth)
        Me.Controls.Add(Me.cmbTvrTyp)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.lblTvrTyp)
        Me.Controls.Add(Me.Enhet_0)
        Me.Controls.Add(Me.Enhet_1)
        Me.Controls.Add(Me.lblts)
        Me.Controls.Add(Me.lblft)
        Me.Controls.Add(Me.lblfb)
        Me.Controls.Add(Me.lblbw)
        Me.Controls.Add(Me.lblh)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTvarsnitt"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
