<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgPale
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblPaltyp = New System.Windows.Forms.Label()
        Me.cmbPaltyp = New System.Windows.Forms.ComboBox()
        Me.lblPaltypDrag = New System.Windows.Forms.Label()
        Me.cmbPaltypDrag = New System.Windows.Forms.ComboBox()
        Me.lblAlpha = New System.Windows.Forms.Label()
        Me.edtAlpha = New System.Windows.Forms.TextBox()
        Me.lblx = New System.Windows.Forms.Label()
        Me.edtx = New System.Windows.Forms.TextBox()
        Me.lbly = New System.Windows.Forms.Label()
        Me.edty = New System.Windows.Forms.TextBox()
        Me.lblz = New System.Windows.Forms.Label()
        Me.edtz = New System.Windows.Forms.TextBox()
        Me.lblLutning = New System.Windows.Forms.Label()
        Me.edtLutning = New System.Windows.Forms.TextBox()
        Me.lblLangd = New System.Windows.Forms.Label()
        Me.edtLangd = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPaltyp
        '
        Me.lblPaltyp.AutoSize = True
        Me.lblPaltyp.Location = New System.Drawing.Point(12, 15)
        Me.lblPaltyp.Name = "lblPaltyp"
        Me.lblPaltyp.Size = New System.Drawing.Size(80, 13)
        Me.lblPaltyp.Text = "Påltyp std"
        '
        'cmbPaltyp
        '
        Me.cmbPaltyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaltyp.Location = New System.Drawing.Point(100, 12)
        Me.cmbPaltyp.Name = "cmbPaltyp"
        Me.cmbPaltyp.Size = New System.Drawing.Size(150, 20)
        Me.cmbPaltyp.TabIndex = 0
        '
        'lblPaltypDrag
        '
        Me.lblPaltypDrag.AutoSize = True
        Me.lblPaltypDrag.Location = New System.Drawing.Point(12, 41)
        Me.lblPaltypDrag.Name = "lblPaltypDrag"
        Me.lblPaltypDrag.Size = New System.Drawing.Size(80, 13)
        Me.lblPaltypDrag.Text = "Påltyp drag"
        '
        'cmbPaltypDrag
        '
        Me.cmbPaltypDrag.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPaltypDrag.Location = New System.Drawing.Point(100, 38)
        Me.cmbPaltypDrag.Name = "cmbPaltypDrag"
        Me.cmbPaltypDrag.Size = New System.Drawing.Size(150, 20)
        Me.cmbPaltypDrag.TabIndex = 1
        '
        'lblAlpha
        '
        Me.lblAlpha.AutoSize = True
        Me.lblAlpha.Location = New System.Drawing.Point(12, 67)
        Me.lblAlpha.Name = "lblAlpha"
        Me.lblAlpha.Size = New System.Drawing.Size(80, 13)
        Me.lblAlpha.Text = "Alpha grader"
        '
        'edtAlpha
        '
        Me.edtAlpha.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edtAlpha.Location = New System.Drawing.Point(100, 64)
        Me.edtAlpha.Name = "edtAlpha"
        Me.edtAlpha.Size = New System.Drawing.Size(80, 20)
        Me.edtAlpha.TabIndex = 2
        '
        'lblx
        '
        Me.lblx.AutoSize = True
        Me.lblx.Location = New System.Drawing.Point(12, 93)
        Me.lblx.Name = "lblx"
        Me.lblx.Size = New System.Drawing.Size(80, 13)
        Me.lblx.Text = "x-krd [m]"
        '
        'edtx
        '
        Me.edtx.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edtx.Location = New System.Drawing.Point(100, 90)
        Me.edtx.Name = "edtx"
        Me.edtx.Size = New System.Drawing.Size(80, 20)
        Me.edtx.TabIndex = 3
        '
        'lbly
        '
        Me.lbly.AutoSize = True
        Me.lbly.Location = New System.Drawing.Point(12, 119)
        Me.lbly.Name = "lbly"
        Me.lbly.Size = New System.Drawing.Size(80, 13)
        Me.lbly.Text = "y-krd [m]"
        '
        'edty
        '
        Me.edty.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edty.Location = New System.Drawing.Point(100, 116)
        Me.edty.Name = "edty"
        Me.edty.Size = New System.Drawing.Size(80, 20)
        Me.edty.TabIndex = 4
        '
        'lblz
        '
        Me.lblz.AutoSize = True
        Me.lblz.Location = New System.Drawing.Point(12, 145)
        Me.lblz.Name = "lblz"
        Me.lblz.Size = New System.Drawing.Size(80, 13)
        Me.lblz.Text = "z-krd [m]"
        '
        'edtz
        '
        Me.edtz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edtz.Location = New System.Drawing.Point(100, 142)
        Me.edtz.Name = "edtz"
        Me.edtz.Size = New System.Drawing.Size(80, 20)
        Me.edtz.TabIndex = 5
        '
        'lblLutning
        '
        Me.lblLutning.AutoSize = True
        Me.lblLutning.Location = New System.Drawing.Point(12, 171)
        Me.lblLutning.Name = "lblLutning"
        Me.lblLutning.Size = New System.Drawing.Size(80, 13)
        Me.lblLutning.Text = "Lutning N:1"
        '
        'edtLutning
        '
        Me.edtLutning.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edtLutning.Location = New System.Drawing.Point(100, 168)
        Me.edtLutning.Name = "edtLutning"
        Me.edtLutning.Size = New System.Drawing.Size(80, 20)
        Me.edtLutning.TabIndex = 6
        '
        'lblLangd
        '
        Me.lblLangd.AutoSize = True
        Me.lblLangd.Location = New System.Drawing.Point(12, 197)
        Me.lblLangd.Name = "lblLangd"
        Me.lblLangd.Size = New System.Drawing.Size(80, 13)
        Me.lblLangd.Text = "Längd  [m]"
        '
        'edtLangd
        '
        Me.edtLangd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edtLangd.Location = New System.Drawing.Point(100, 194)
        Me.edtLangd.Name = "edtLangd"
        Me.edtLangd.Size = New System.Drawing.Size(80, 20)
        Me.edtLangd.TabIndex = 7
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(175, 224)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(75, 23)
        Me.OKButton.TabIndex = 8
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgPale
        '
        Me.AcceptButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(262, 258)
        Me.Controls.Add(Me.lblPaltyp)
        Me.Controls.Add(Me.cmbPaltyp)
        Me.Controls.Add(Me.lblPaltypDrag)
        Me.Controls.Add(Me.cmbPaltypDrag)
        Me.Controls.Add(Me.lblAlpha)
        Me.Controls.Add(Me.edtAlpha)
        Me.Controls.Add(Me.lblx)
        Me.Controls.Add(Me.edtx)
        Me.Controls.Add(Me.lbly)
        Me.Controls.Add(Me.edty)
        Me.Controls.Add(Me.lblz)
        Me.Controls.Add(Me.edtz)
        Me.Controls.Add(Me.lblLutning)
        Me.Controls.Add(Me.edtLutning)
        Me.Controls.Add(Me.lblLangd)
        Me.Controls.Add(Me.edtLangd)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgPale"
        Me.ShowInTaskbar = False
        Me.Text = "Påle"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPaltyp As System.Windows.Forms.Label
    Friend WithEvents cmbPaltyp As System.Windows.Forms.ComboBox
    Friend WithEvents lblPaltypDrag As System.Windows.Forms.Label
    Friend WithEvents cmbPaltypDrag As System.Windows.Forms.ComboBox
    Friend WithEvents lblAlpha As System.Windows.Forms.Label
    Friend WithEvents edtAlpha As System.Windows.Forms.TextBox
    Friend WithEvents lblx As System.Windows.Forms.Label
    Friend WithEvents edtx As System.Windows.Forms.TextBox
    Friend WithEvents lbly As System.Windows.Forms.Label
    Friend WithEvents edty As System.Windows.Forms.TextBox
    Friend WithEvents lblz As System.Windows.Forms.Label
    Friend WithEvents edtz As System.Windows.Forms.TextBox
    Friend WithEvents lblLutning As System.Windows.Forms.Label
    Friend WithEvents edtLutning As System.Windows.Forms.TextBox
    Friend WithEvents lblLangd As System.Windows.Forms.Label
    Friend WithEvents edtLangd As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
