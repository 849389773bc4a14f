<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTakLaster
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
        Me.lblDelning = New System.Windows.Forms.Label()
        Me.edtDelning = New System.Windows.Forms.TextBox()
        Me.lblEgentyngd = New System.Windows.Forms.Label()
        Me.edtEgentyngd = New System.Windows.Forms.TextBox()
        Me.lblBeamweight = New System.Windows.Forms.Label()
        Me.edtBeamweight = New System.Windows.Forms.TextBox()
        Me.frameSno = New System.Windows.Forms.GroupBox()
        Me.chkSno = New System.Windows.Forms.CheckBox()
        Me.lblSnozon = New System.Windows.Forms.Label()
        Me.cmbSnozon = New System.Windows.Forms.ComboBox()
        Me.lblCe = New System.Windows.Forms.Label()
        Me.edtCe = New System.Windows.Forms.TextBox()
        Me.frameVind = New System.Windows.Forms.GroupBox()
        Me.chkVind = New System.Windows.Forms.CheckBox()
        Me.lblVref = New System.Windows.Forms.Label()
        Me.cmbVref = New System.Windows.Forms.ComboBox()
        Me.lblTerrang = New System.Windows.Forms.Label()
        Me.cmbTerrang = New System.Windows.Forms.ComboBox()
        Me.lblHref = New System.Windows.Forms.Label()
        Me.edtHref = New System.Windows.Forms.TextBox()
        Me.lblqp = New System.Windows.Forms.Label()
        Me.lblqpVarde = New System.Windows.Forms.Label()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.frameSno.SuspendLayout()
        Me.frameVind.SuspendLayout()
        Me.SuspendLayout()
        Me.frameSno.Controls.Add(Me.chkSno)
        Me.frameSno.Controls.Add(Me.lblSnozon)
        Me.frameSno.Controls.Add(Me.cmbSnozon)
        Me.frameSno.Controls.Add(Me.lblCe)
        Me.frameSno.Controls.Add(Me.edtCe)
        Me.frameVind.Controls.Add(Me.chkVind)
        Me.frameVind.Controls.Add(Me.lblVref)
        Me.frameVind.Controls.Add(Me.cmbVref)
        Me.frameVind.Controls.Add(Me.lblTerrang)
        Me.frameVind.Controls.Add(Me.cmbTerrang)
        Me.frameVind.Controls.Add(Me.lblHref)
        Me.frameVind.Controls.Add(Me.edtHref)
        Me.frameVind.Controls.Add(Me.lblqp)
        Me.frameVind.Controls.Add(Me.lblqpVarde)
        '
        'lblDelning
        '
        Me.lblDelning.AutoSize = True
        Me.lblDelning.Location = New System.Drawing.Point(15, 15)
        Me.lblDelning.Name = "lblDelning"
        Me.lblDelning.TabIndex = 0
        Me.lblDelning.Text = "Avstånd mellan balkarna, c/c [m]"
        '
        'edtDelning
        '
        Me.edtDelning.Location = New System.Drawing.Point(230, 12)
        Me.edtDelning.Name = "edtDelning"
        Me.edtDelning.Size = New System.Drawing.Size(70, 20)
        Me.edtDelning.TabIndex = 1
        Me.edtDelning.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEgentyngd
        '
        Me.lblEgentyngd.AutoSize = True
        Me.lblEgentyngd.Location = New System.Drawing.Point(15, 43)
        Me.lblEgentyngd.Name = "lblEgentyngd"
        Me.lblEgentyngd.TabIndex = 2
        Me.lblEgentyngd.Text = "Egentyngd tak [kN/m²]"
        '
        'edtEgentyngd
        '
        Me.edtEgentyngd.Location = New System.Drawing.Point(230, 40)
        Me.edtEgentyngd.Name = "edtEgentyngd"
        Me.edtEgentyngd.Size = New System.Drawing.Size(70, 20)
        Me.edtEgentyngd.TabIndex = 3
        Me.edtEgentyngd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBeamweight
        '
        Me.lblBeamweight.AutoSize = True
        Me.lblBeamweight.Location = New System.Drawing.Point(15, 71)
        Me.lblBeamweight.Name = "lblBeamweight"
        Me.lblBeamweight.TabIndex = 4
        Me.lblBeamweight.Text = "Egenvikt balk [kN/m]"
        '
        'edtBeamweight
        '
        Me.edtBeamweight.Location = New System.Drawing.Point(230, 68)
        Me.edtBeamweight.Name = "edtBeamweight"
        Me.edtBeamweight.Size = New System.Drawing.Size(70, 20)
        Me.edtBeamweight.TabIndex = 5
        Me.edtBeamweight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frameSno
        '
        Me.frameSno.Location = New System.Drawing.Point(12, 100)
        Me.frameSno.Name = "frameSno"
        Me.frameSno.Size = New System.Drawing.Size(300, 112)
        Me.frameSno.TabIndex = 10
        Me.frameSno.TabStop = False
        Me.frameSno.Text = "Snölast"
        '
        'chkSno
        '
        Me.chkSno.AutoSize = True
        Me.chkSno.Location = New System.Drawing.Point(15, 22)
        Me.chkSno.Name = "chkSno"
        Me.chkSno.TabIndex = 0
        Me.chkSno.Text = "Snölast"
        '
        'lblSnozon
        '
        Me.lblSnozon.AutoSize = True
        Me.lblSnozon.Location = New System.Drawing.Point(15, 51)
        Me.lblSnozon.Name = "lblSnozon"
        Me.lblSnozon.TabIndex = 1
        Me.lblSnozon.Text = "Snözon, sk [kN/m²]"
        '
        'cmbSnozon
        '
        Me.cmbSnozon.Location = New System.Drawing.Point(218, 48)
        Me.cmbSnozon.Name = "cmbSnozon"
        Me.cmbSnozon.Size = New System.Drawing.Size(70, 21)
        Me.cmbSnozon.TabIndex = 2
        Me.cmbSnozon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblCe
        '
        Me.lblCe.AutoSize = True
        Me.lblCe.Location = New System.Drawing.Point(15, 81)
        Me.lblCe.Name = "lblCe"
        Me.lblCe.TabIndex = 3
        Me.lblCe.Text = "Exponeringsfaktor Ce"
        '
        'edtCe
        '
        Me.edtCe.Location = New System.Drawing.Point(218, 78)
        Me.edtCe.Name = "edtCe"
        Me.edtCe.Size = New System.Drawing.Size(70, 20)
        Me.edtCe.TabIndex = 4
        Me.edtCe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frameVind
        '
        Me.frameVind.Location = New System.Drawing.Point(12, 220)
        Me.frameVind.Name = "frameVind"
        Me.frameVind.Size = New System.Drawing.Size(300, 170)
        Me.frameVind.TabIndex = 11
        Me.frameVind.TabStop = False
        Me.frameVind.Text = "Vindlast, sug på taket"
        '
        'chkVind
        '
        Me.chkVind.AutoSize = True
        Me.chkVind.Location = New System.Drawing.Point(15, 22)
        Me.chkVind.Name = "chkVind"
        Me.chkVind.TabIndex = 0
        Me.chkVind.Text = "Vindlast"
        '
        'lblVref
        '
        Me.lblVref.AutoSize = True
        Me.lblVref.Location = New System.Drawing.Point(15, 51)
        Me.lblVref.Name = "lblVref"
        Me.lblVref.TabIndex = 1
        Me.lblVref.Text = "Referensvindhastighet [m/s]"
        '
        'cmbVref
        '
        Me.cmbVref.Location = New System.Drawing.Point(218, 48)
        Me.cmbVref.Name = "cmbVref"
        Me.cmbVref.Size = New System.Drawing.Size(70, 21)
        Me.cmbVref.TabIndex = 2
        Me.cmbVref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblTerrang
        '
        Me.lblTerrang.AutoSize = True
        Me.lblTerrang.Location = New System.Drawing.Point(15, 81)
        Me.lblTerrang.Name = "lblTerrang"
        Me.lblTerrang.TabIndex = 3
        Me.lblTerrang.Text = "Terrängtyp"
        '
        'cmbTerrang
        '
        Me.cmbTerrang.Location = New System.Drawing.Point(218, 78)
        Me.cmbTerrang.Name = "cmbTerrang"
        Me.cmbTerrang.Size = New System.Drawing.Size(70, 21)
        Me.cmbTerrang.TabIndex = 4
        Me.cmbTerrang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblHref
        '
        Me.lblHref.AutoSize = True
        Me.lblHref.Location = New System.Drawing.Point(15, 111)
        Me.lblHref.Name = "lblHref"
        Me.lblHref.TabIndex = 5
        Me.lblHref.Text = "Höjd [m]"
        '
        'edtHref
        '
        Me.edtHref.Location = New System.Drawing.Point(218, 108)
        Me.edtHref.Name = "edtHref"
        Me.edtHref.Size = New System.Drawing.Size(70, 20)
        Me.edtHref.TabIndex = 6
        Me.edtHref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblqp
        '
        Me.lblqp.AutoSize = True
        Me.lblqp.Location = New System.Drawing.Point(15, 141)
        Me.lblqp.Name = "lblqp"
        Me.lblqp.TabIndex = 7
        Me.lblqp.Text = "Karakteristiskt hastighetstryck qp [kN/m²]"
        '
        'lblqpVarde
        '
        Me.lblqpVarde.AutoSize = True
        Me.lblqpVarde.Location = New System.Drawing.Point(218, 141)
        Me.lblqpVarde.Name = "lblqpVarde"
        Me.lblqpVarde.TabIndex = 8
        Me.lblqpVarde.Text = "0,00"
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(100, 402)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(100, 25)
        Me.btnBacka.TabIndex = 12
        Me.btnBacka.Text = "< Föregående"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(212, 402)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(100, 25)
        Me.OKButton.TabIndex = 13
        Me.OKButton.Text = "OK"
        '
        'dlgTakLaster
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(324, 439)
        Me.Controls.Add(Me.lblDelning)
        Me.Controls.Add(Me.edtDelning)
        Me.Controls.Add(Me.lblEgentyngd)
        Me.Controls.Add(Me.edtEgentyngd)
        Me.Controls.Add(Me.lblBeamweight)
        Me.Controls.Add(Me.edtBeamweight)
        Me.Controls.Add(Me.frameSno)
        Me.Controls.Add(Me.frameVind)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTakLaster"
        Me.ShowInTaskbar = False
        Me.Text = "Laster, takbalk"
        Me.frameSno.ResumeLayout(False)
        Me.frameSno.PerformLayout()
        Me.frameVind.ResumeLayout(False)
        Me.frameVind.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblDelning As System.Windows.Forms.Label
    Friend WithEvents edtDelning As System.Windows.Forms.TextBox
    Friend WithEvents lblEgentyngd As System.Windows.Forms.Label
    Friend WithEvents edtEgentyngd As System.Windows.Forms.TextBox
    Friend WithEvents lblBeamweight As System.Windows.Forms.Label
    Friend WithEvents edtBeamweight As System.Windows.Forms.TextBox
    Friend WithEvents frameSno As System.Windows.Forms.GroupBox
    Friend WithEvents chkSno As System.Windows.Forms.CheckBox
    Friend WithEvents lblSnozon As System.Windows.Forms.Label
    Friend WithEvents cmbSnozon As System.Windows.Forms.ComboBox
    Friend WithEvents lblCe As System.Windows.Forms.Label
    Friend WithEvents edtCe As System.Windows.Forms.TextBox
    Friend WithEvents frameVind As System.Windows.Forms.GroupBox
    Friend WithEvents chkVind As System.Windows.Forms.CheckBox
    Friend WithEvents lblVref As System.Windows.Forms.Label
    Friend WithEvents cmbVref As System.Windows.Forms.ComboBox
    Friend WithEvents lblTerrang As System.Windows.Forms.Label
    Friend WithEvents cmbTerrang As System.Windows.Forms.ComboBox
    Friend WithEvents lblHref As System.Windows.Forms.Label
    Friend WithEvents edtHref As System.Windows.Forms.TextBox
    Friend WithEvents lblqp As System.Windows.Forms.Label
    Friend WithEvents lblqpVarde As System.Windows.Forms.Label
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
