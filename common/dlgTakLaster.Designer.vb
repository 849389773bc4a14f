<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTakLaster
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

    Friend WithEvents grpTak As System.Windows.Forms.GroupBox
    Friend WithEvents lblTaktyp As System.Windows.Forms.Label
    Friend WithEvents cmbTaktyp As System.Windows.Forms.ComboBox
    Friend WithEvents lblDelning As System.Windows.Forms.Label
    Friend WithEvents edtDelning As System.Windows.Forms.TextBox
    Friend WithEvents lblEgenvikter As System.Windows.Forms.Label
    Friend WithEvents cmbEgenvikter As System.Windows.Forms.ComboBox
    Friend WithEvents lblEgentyngd As System.Windows.Forms.Label
    Friend WithEvents edtEgentyngd As System.Windows.Forms.TextBox
    Friend WithEvents chkAutoBalk As System.Windows.Forms.CheckBox
    Friend WithEvents edtBeamweight As System.Windows.Forms.TextBox
    Friend WithEvents lblSakerhetsklass As System.Windows.Forms.Label
    Friend WithEvents cmbSakerhetsklass As System.Windows.Forms.ComboBox
    Friend WithEvents grpSno As System.Windows.Forms.GroupBox
    Friend WithEvents chkSno As System.Windows.Forms.CheckBox
    Friend WithEvents lblSnozon As System.Windows.Forms.Label
    Friend WithEvents cmbSnozon As System.Windows.Forms.ComboBox
    Friend WithEvents lblCe As System.Windows.Forms.Label
    Friend WithEvents edtCe As System.Windows.Forms.TextBox
    Friend WithEvents chkTakTyp As System.Windows.Forms.CheckBox
    Friend WithEvents chkSnoficka As System.Windows.Forms.CheckBox
    Friend WithEvents chkMothall As System.Windows.Forms.CheckBox
    Friend WithEvents lblHojd As System.Windows.Forms.Label
    Friend WithEvents edtHojd As System.Windows.Forms.TextBox
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents edtStart As System.Windows.Forms.TextBox
    Friend WithEvents lblUtbredd As System.Windows.Forms.Label
    Friend WithEvents edtUtbredd As System.Windows.Forms.TextBox
    Friend WithEvents grpVind As System.Windows.Forms.GroupBox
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
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grpTak = New System.Windows.Forms.GroupBox()
        Me.lblTaktyp = New System.Windows.Forms.Label()
        Me.cmbTaktyp = New System.Windows.Forms.ComboBox()
        Me.lblDelning = New System.Windows.Forms.Label()
        Me.edtDelning = New System.Windows.Forms.TextBox()
        Me.lblEgenvikter = New System.Windows.Forms.Label()
        Me.cmbEgenvikter = New System.Windows.Forms.ComboBox()
        Me.lblEgentyngd = New System.Windows.Forms.Label()
        Me.edtEgentyngd = New System.Windows.Forms.TextBox()
        Me.chkAutoBalk = New System.Windows.Forms.CheckBox()
        Me.edtBeamweight = New System.Windows.Forms.TextBox()
        Me.lblSakerhetsklass = New System.Windows.Forms.Label()
        Me.cmbSakerhetsklass = New System.Windows.Forms.ComboBox()
        Me.grpSno = New System.Windows.Forms.GroupBox()
        Me.chkSno = New System.Windows.Forms.CheckBox()
        Me.lblSnozon = New System.Windows.Forms.Label()
        Me.cmbSnozon = New System.Windows.Forms.ComboBox()
        Me.lblCe = New System.Windows.Forms.Label()
        Me.edtCe = New System.Windows.Forms.TextBox()
        Me.chkTakTyp = New System.Windows.Forms.CheckBox()
        Me.chkSnoficka = New System.Windows.Forms.CheckBox()
        Me.chkMothall = New System.Windows.Forms.CheckBox()
        Me.lblHojd = New System.Windows.Forms.Label()
        Me.edtHojd = New System.Windows.Forms.TextBox()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.edtStart = New System.Windows.Forms.TextBox()
        Me.lblUtbredd = New System.Windows.Forms.Label()
        Me.edtUtbredd = New System.Windows.Forms.TextBox()
        Me.grpVind = New System.Windows.Forms.GroupBox()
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
        Me.grpTak.SuspendLayout()
        Me.grpSno.SuspendLayout()
        Me.grpVind.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpTak
        '
        Me.grpTak.Controls.Add(Me.lblTaktyp)
        Me.grpTak.Controls.Add(Me.cmbTaktyp)
        Me.grpTak.Controls.Add(Me.lblDelning)
        Me.grpTak.Controls.Add(Me.edtDelning)
        Me.grpTak.Controls.Add(Me.lblEgenvikter)
        Me.grpTak.Controls.Add(Me.cmbEgenvikter)
        Me.grpTak.Controls.Add(Me.lblEgentyngd)
        Me.grpTak.Controls.Add(Me.edtEgentyngd)
        Me.grpTak.Controls.Add(Me.chkAutoBalk)
        Me.grpTak.Controls.Add(Me.edtBeamweight)
        Me.grpTak.Controls.Add(Me.lblSakerhetsklass)
        Me.grpTak.Controls.Add(Me.cmbSakerhetsklass)
        Me.grpTak.Location = New System.Drawing.Point(12, 12)
        Me.grpTak.Name = "grpTak"
        Me.grpTak.Size = New System.Drawing.Size(300, 202)
        Me.grpTak.TabIndex = 0
        Me.grpTak.Text = "Tak"
        Me.grpTak.TabStop = False
        '
        'lblTaktyp
        '
        Me.lblTaktyp.Location = New System.Drawing.Point(10, 101)
        Me.lblTaktyp.Name = "lblTaktyp"
        Me.lblTaktyp.Size = New System.Drawing.Size(100, 13)
        Me.lblTaktyp.TabIndex = 7
        Me.lblTaktyp.Text = "Taktyp"
        Me.lblTaktyp.AutoSize = True
        '
        'cmbTaktyp
        '
        Me.cmbTaktyp.Location = New System.Drawing.Point(150, 98)
        Me.cmbTaktyp.Name = "cmbTaktyp"
        Me.cmbTaktyp.Size = New System.Drawing.Size(135, 21)
        Me.cmbTaktyp.TabIndex = 8
        Me.cmbTaktyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblDelning
        '
        Me.lblDelning.Location = New System.Drawing.Point(10, 22)
        Me.lblDelning.Name = "lblDelning"
        Me.lblDelning.Size = New System.Drawing.Size(100, 13)
        Me.lblDelning.TabIndex = 1
        Me.lblDelning.Text = "Ramavstånd [m]"
        Me.lblDelning.AutoSize = True
        '
        'edtDelning
        '
        Me.edtDelning.Location = New System.Drawing.Point(150, 19)
        Me.edtDelning.Name = "edtDelning"
        Me.edtDelning.Size = New System.Drawing.Size(70, 20)
        Me.edtDelning.TabIndex = 2
        Me.edtDelning.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEgenvikter
        '
        Me.lblEgenvikter.Location = New System.Drawing.Point(10, 155)
        Me.lblEgenvikter.Name = "lblEgenvikter"
        Me.lblEgenvikter.Size = New System.Drawing.Size(100, 13)
        Me.lblEgenvikter.TabIndex = 11
        Me.lblEgenvikter.Text = "Egenvikt enligt"
        Me.lblEgenvikter.AutoSize = True
        '
        'cmbEgenvikter
        '
        Me.cmbEgenvikter.Location = New System.Drawing.Point(10, 172)
        Me.cmbEgenvikter.Name = "cmbEgenvikter"
        Me.cmbEgenvikter.Size = New System.Drawing.Size(275, 21)
        Me.cmbEgenvikter.TabIndex = 12
        Me.cmbEgenvikter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbEgenvikter.DropDownWidth = 420
        '
        'lblEgentyngd
        '
        Me.lblEgentyngd.Location = New System.Drawing.Point(10, 49)
        Me.lblEgentyngd.Name = "lblEgentyngd"
        Me.lblEgentyngd.Size = New System.Drawing.Size(100, 13)
        Me.lblEgentyngd.TabIndex = 3
        Me.lblEgentyngd.Text = "Egentyngd [kN/m²]"
        Me.lblEgentyngd.AutoSize = True
        '
        'edtEgentyngd
        '
        Me.edtEgentyngd.Location = New System.Drawing.Point(150, 46)
        Me.edtEgentyngd.Name = "edtEgentyngd"
        Me.edtEgentyngd.Size = New System.Drawing.Size(70, 20)
        Me.edtEgentyngd.TabIndex = 4
        Me.edtEgentyngd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkAutoBalk
        '
        Me.chkAutoBalk.Location = New System.Drawing.Point(10, 74)
        Me.chkAutoBalk.Name = "chkAutoBalk"
        Me.chkAutoBalk.Size = New System.Drawing.Size(140, 17)
        Me.chkAutoBalk.TabIndex = 5
        Me.chkAutoBalk.Text = "Egentyngd balk [kN/m]"
        Me.chkAutoBalk.UseVisualStyleBackColor = True
        '
        'edtBeamweight
        '
        Me.edtBeamweight.Location = New System.Drawing.Point(150, 72)
        Me.edtBeamweight.Name = "edtBeamweight"
        Me.edtBeamweight.Size = New System.Drawing.Size(70, 20)
        Me.edtBeamweight.TabIndex = 6
        Me.edtBeamweight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSakerhetsklass
        '
        Me.lblSakerhetsklass.Location = New System.Drawing.Point(10, 128)
        Me.lblSakerhetsklass.Name = "lblSakerhetsklass"
        Me.lblSakerhetsklass.Size = New System.Drawing.Size(100, 13)
        Me.lblSakerhetsklass.TabIndex = 9
        Me.lblSakerhetsklass.Text = "Säkerhetsklass"
        Me.lblSakerhetsklass.AutoSize = True
        '
        'cmbSakerhetsklass
        '
        Me.cmbSakerhetsklass.Location = New System.Drawing.Point(150, 125)
        Me.cmbSakerhetsklass.Name = "cmbSakerhetsklass"
        Me.cmbSakerhetsklass.Size = New System.Drawing.Size(135, 21)
        Me.cmbSakerhetsklass.TabIndex = 10
        Me.cmbSakerhetsklass.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'grpSno
        '
        Me.grpSno.Controls.Add(Me.chkSno)
        Me.grpSno.Controls.Add(Me.lblSnozon)
        Me.grpSno.Controls.Add(Me.cmbSnozon)
        Me.grpSno.Controls.Add(Me.lblCe)
        Me.grpSno.Controls.Add(Me.edtCe)
        Me.grpSno.Controls.Add(Me.chkTakTyp)
        Me.grpSno.Controls.Add(Me.chkSnoficka)
        Me.grpSno.Controls.Add(Me.chkMothall)
        Me.grpSno.Controls.Add(Me.lblHojd)
        Me.grpSno.Controls.Add(Me.edtHojd)
        Me.grpSno.Controls.Add(Me.lblStart)
        Me.grpSno.Controls.Add(Me.edtStart)
        Me.grpSno.Controls.Add(Me.lblUtbredd)
        Me.grpSno.Controls.Add(Me.edtUtbredd)
        Me.grpSno.Location = New System.Drawing.Point(12, 219)
        Me.grpSno.Name = "grpSno"
        Me.grpSno.Size = New System.Drawing.Size(300, 215)
        Me.grpSno.TabIndex = 13
        Me.grpSno.Text = "Snö"
        Me.grpSno.TabStop = False
        '
        'chkSno
        '
        Me.chkSno.Location = New System.Drawing.Point(10, 20)
        Me.chkSno.Name = "chkSno"
        Me.chkSno.Size = New System.Drawing.Size(120, 17)
        Me.chkSno.TabIndex = 14
        Me.chkSno.Text = "Snölast"
        Me.chkSno.UseVisualStyleBackColor = True
        '
        'lblSnozon
        '
        Me.lblSnozon.Location = New System.Drawing.Point(10, 45)
        Me.lblSnozon.Name = "lblSnozon"
        Me.lblSnozon.Size = New System.Drawing.Size(100, 13)
        Me.lblSnozon.TabIndex = 15
        Me.lblSnozon.Text = "Snözon sk [kN/m²]"
        Me.lblSnozon.AutoSize = True
        '
        'cmbSnozon
        '
        Me.cmbSnozon.Location = New System.Drawing.Point(150, 42)
        Me.cmbSnozon.Name = "cmbSnozon"
        Me.cmbSnozon.Size = New System.Drawing.Size(70, 21)
        Me.cmbSnozon.TabIndex = 16
        Me.cmbSnozon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblCe
        '
        Me.lblCe.Location = New System.Drawing.Point(10, 71)
        Me.lblCe.Name = "lblCe"
        Me.lblCe.Size = New System.Drawing.Size(130, 13)
        Me.lblCe.TabIndex = 17
        Me.lblCe.Text = "Exponeringsfaktor Ce"
        Me.lblCe.AutoSize = True
        '
        'edtCe
        '
        Me.edtCe.Location = New System.Drawing.Point(150, 68)
        Me.edtCe.Name = "edtCe"
        Me.edtCe.Size = New System.Drawing.Size(70, 20)
        Me.edtCe.TabIndex = 18
        Me.edtCe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkTakTyp
        '
        Me.chkTakTyp.Location = New System.Drawing.Point(10, 94)
        Me.chkTakTyp.Name = "chkTakTyp"
        Me.chkTakTyp.Size = New System.Drawing.Size(200, 17)
        Me.chkTakTyp.TabIndex = 19
        Me.chkTakTyp.Text = "Snölast enligt taktyp"
        Me.chkTakTyp.UseVisualStyleBackColor = True
        '
        'chkSnoficka
        '
        Me.chkSnoficka.Location = New System.Drawing.Point(10, 117)
        Me.chkSnoficka.Name = "chkSnoficka"
        Me.chkSnoficka.Size = New System.Drawing.Size(100, 17)
        Me.chkSnoficka.TabIndex = 20
        Me.chkSnoficka.Text = "Snöficka"
        Me.chkSnoficka.UseVisualStyleBackColor = True
        '
        'chkMothall
        '
        Me.chkMothall.Location = New System.Drawing.Point(150, 117)
        Me.chkMothall.Name = "chkMothall"
        Me.chkMothall.Size = New System.Drawing.Size(100, 17)
        Me.chkMothall.TabIndex = 21
        Me.chkMothall.Text = "Mothåll"
        Me.chkMothall.UseVisualStyleBackColor = True
        '
        'lblHojd
        '
        Me.lblHojd.Location = New System.Drawing.Point(10, 140)
        Me.lblHojd.Name = "lblHojd"
        Me.lblHojd.Size = New System.Drawing.Size(100, 13)
        Me.lblHojd.TabIndex = 22
        Me.lblHojd.Text = "Höjd hinder [m]"
        Me.lblHojd.AutoSize = True
        '
        'edtHojd
        '
        Me.edtHojd.Location = New System.Drawing.Point(150, 137)
        Me.edtHojd.Name = "edtHojd"
        Me.edtHojd.Size = New System.Drawing.Size(70, 20)
        Me.edtHojd.TabIndex = 23
        Me.edtHojd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStart
        '
        Me.lblStart.Location = New System.Drawing.Point(10, 163)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(100, 13)
        Me.lblStart.TabIndex = 24
        Me.lblStart.Text = "Avstånd [m]"
        Me.lblStart.AutoSize = True
        '
        'edtStart
        '
        Me.edtStart.Location = New System.Drawing.Point(150, 160)
        Me.edtStart.Name = "edtStart"
        Me.edtStart.Size = New System.Drawing.Size(70, 20)
        Me.edtStart.TabIndex = 25
        Me.edtStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUtbredd
        '
        Me.lblUtbredd.Location = New System.Drawing.Point(10, 186)
        Me.lblUtbredd.Name = "lblUtbredd"
        Me.lblUtbredd.Size = New System.Drawing.Size(130, 13)
        Me.lblUtbredd.TabIndex = 26
        Me.lblUtbredd.Text = "Snöficka jämn [kN/m²]"
        Me.lblUtbredd.AutoSize = True
        '
        'edtUtbredd
        '
        Me.edtUtbredd.Location = New System.Drawing.Point(150, 183)
        Me.edtUtbredd.Name = "edtUtbredd"
        Me.edtUtbredd.Size = New System.Drawing.Size(70, 20)
        Me.edtUtbredd.TabIndex = 27
        Me.edtUtbredd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpVind
        '
        Me.grpVind.Controls.Add(Me.chkVind)
        Me.grpVind.Controls.Add(Me.lblVref)
        Me.grpVind.Controls.Add(Me.cmbVref)
        Me.grpVind.Controls.Add(Me.lblTerrang)
        Me.grpVind.Controls.Add(Me.cmbTerrang)
        Me.grpVind.Controls.Add(Me.lblHref)
        Me.grpVind.Controls.Add(Me.edtHref)
        Me.grpVind.Controls.Add(Me.lblqp)
        Me.grpVind.Controls.Add(Me.lblqpVarde)
        Me.grpVind.Location = New System.Drawing.Point(320, 12)
        Me.grpVind.Name = "grpVind"
        Me.grpVind.Size = New System.Drawing.Size(260, 145)
        Me.grpVind.TabIndex = 28
        Me.grpVind.Text = "Vind"
        Me.grpVind.TabStop = False
        '
        'chkVind
        '
        Me.chkVind.Location = New System.Drawing.Point(10, 20)
        Me.chkVind.Name = "chkVind"
        Me.chkVind.Size = New System.Drawing.Size(120, 17)
        Me.chkVind.TabIndex = 29
        Me.chkVind.Text = "Vindlast"
        Me.chkVind.UseVisualStyleBackColor = True
        '
        'lblVref
        '
        Me.lblVref.Location = New System.Drawing.Point(10, 45)
        Me.lblVref.Name = "lblVref"
        Me.lblVref.Size = New System.Drawing.Size(150, 13)
        Me.lblVref.TabIndex = 30
        Me.lblVref.Text = "Referensvind [m/s]"
        Me.lblVref.AutoSize = True
        '
        'cmbVref
        '
        Me.cmbVref.Location = New System.Drawing.Point(175, 42)
        Me.cmbVref.Name = "cmbVref"
        Me.cmbVref.Size = New System.Drawing.Size(70, 21)
        Me.cmbVref.TabIndex = 31
        Me.cmbVref.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblTerrang
        '
        Me.lblTerrang.Location = New System.Drawing.Point(10, 71)
        Me.lblTerrang.Name = "lblTerrang"
        Me.lblTerrang.Size = New System.Drawing.Size(100, 13)
        Me.lblTerrang.TabIndex = 32
        Me.lblTerrang.Text = "Terrängtyp"
        Me.lblTerrang.AutoSize = True
        '
        'cmbTerrang
        '
        Me.cmbTerrang.Location = New System.Drawing.Point(175, 68)
        Me.cmbTerrang.Name = "cmbTerrang"
        Me.cmbTerrang.Size = New System.Drawing.Size(70, 21)
        Me.cmbTerrang.TabIndex = 33
        Me.cmbTerrang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblHref
        '
        Me.lblHref.Location = New System.Drawing.Point(10, 97)
        Me.lblHref.Name = "lblHref"
        Me.lblHref.Size = New System.Drawing.Size(100, 13)
        Me.lblHref.TabIndex = 34
        Me.lblHref.Text = "Referenshöjd [m]"
        Me.lblHref.AutoSize = True
        '
        'edtHref
        '
        Me.edtHref.Location = New System.Drawing.Point(175, 94)
        Me.edtHref.Name = "edtHref"
        Me.edtHref.Size = New System.Drawing.Size(70, 20)
        Me.edtHref.TabIndex = 35
        Me.edtHref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblqp
        '
        Me.lblqp.Location = New System.Drawing.Point(10, 123)
        Me.lblqp.Name = "lblqp"
        Me.lblqp.Size = New System.Drawing.Size(100, 13)
        Me.lblqp.TabIndex = 36
        Me.lblqp.Text = "qp [kN/m²]"
        Me.lblqp.AutoSize = True
        '
        'lblqpVarde
        '
        Me.lblqpVarde.Location = New System.Drawing.Point(175, 123)
        Me.lblqpVarde.Name = "lblqpVarde"
        Me.lblqpVarde.Size = New System.Drawing.Size(70, 13)
        Me.lblqpVarde.TabIndex = 37
        Me.lblqpVarde.Text = ""
        Me.lblqpVarde.AutoSize = True
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(400, 410)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(85, 24)
        Me.btnBacka.TabIndex = 38
        Me.btnBacka.Text = "< Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        Me.btnBacka.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(490, 410)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 24)
        Me.OKButton.TabIndex = 39
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'dlgTakLaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 447)
        Me.Controls.Add(Me.grpTak)
        Me.Controls.Add(Me.grpSno)
        Me.Controls.Add(Me.grpVind)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "dlgTakLaster"
        Me.Text = "Taklaster"
        Me.grpTak.ResumeLayout(False)
        Me.grpTak.PerformLayout()
        Me.grpSno.ResumeLayout(False)
        Me.grpSno.PerformLayout()
        Me.grpVind.ResumeLayout(False)
        Me.grpVind.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
