<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgKraft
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

    Friend WithEvents lblLastTyp As System.Windows.Forms.Label
    Friend WithEvents cmbLastTyp As System.Windows.Forms.ComboBox
    Friend WithEvents lblTyp As System.Windows.Forms.Label
    Friend WithEvents cmbTyp As System.Windows.Forms.ComboBox
    Friend WithEvents lblRiktning As System.Windows.Forms.Label
    Friend WithEvents cmbRiktning As System.Windows.Forms.ComboBox
    Friend WithEvents lblVanster As System.Windows.Forms.Label
    Friend WithEvents edtVanster As System.Windows.Forms.TextBox
    Friend WithEvents lblEnhetV As System.Windows.Forms.Label
    Friend WithEvents lblHoger As System.Windows.Forms.Label
    Friend WithEvents edtHoger As System.Windows.Forms.TextBox
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents edtStart As System.Windows.Forms.TextBox
    Friend WithEvents lblUtbredning As System.Windows.Forms.Label
    Friend WithEvents edtUtbredning As System.Windows.Forms.TextBox
    Friend WithEvents lblStanger As System.Windows.Forms.Label
    Friend WithEvents edtStanger As System.Windows.Forms.TextBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblLastTyp = New System.Windows.Forms.Label()
        Me.cmbLastTyp = New System.Windows.Forms.ComboBox()
        Me.lblTyp = New System.Windows.Forms.Label()
        Me.cmbTyp = New System.Windows.Forms.ComboBox()
        Me.lblRiktning = New System.Windows.Forms.Label()
        Me.cmbRiktning = New System.Windows.Forms.ComboBox()
        Me.lblVanster = New System.Windows.Forms.Label()
        Me.edtVanster = New System.Windows.Forms.TextBox()
        Me.lblEnhetV = New System.Windows.Forms.Label()
        Me.lblHoger = New System.Windows.Forms.Label()
        Me.edtHoger = New System.Windows.Forms.TextBox()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.edtStart = New System.Windows.Forms.TextBox()
        Me.lblUtbredning = New System.Windows.Forms.Label()
        Me.edtUtbredning = New System.Windows.Forms.TextBox()
        Me.lblStanger = New System.Windows.Forms.Label()
        Me.edtStanger = New System.Windows.Forms.TextBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblLastTyp
        '
        Me.lblLastTyp.Location = New System.Drawing.Point(12, 15)
        Me.lblLastTyp.Name = "lblLastTyp"
        Me.lblLastTyp.Size = New System.Drawing.Size(100, 13)
        Me.lblLastTyp.TabIndex = 0
        Me.lblLastTyp.Text = "Last"
        Me.lblLastTyp.AutoSize = True
        '
        'cmbLastTyp
        '
        Me.cmbLastTyp.Location = New System.Drawing.Point(120, 12)
        Me.cmbLastTyp.Name = "cmbLastTyp"
        Me.cmbLastTyp.Size = New System.Drawing.Size(170, 21)
        Me.cmbLastTyp.TabIndex = 1
        Me.cmbLastTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblTyp
        '
        Me.lblTyp.Location = New System.Drawing.Point(12, 42)
        Me.lblTyp.Name = "lblTyp"
        Me.lblTyp.Size = New System.Drawing.Size(100, 13)
        Me.lblTyp.TabIndex = 2
        Me.lblTyp.Text = "Typ"
        Me.lblTyp.AutoSize = True
        '
        'cmbTyp
        '
        Me.cmbTyp.Location = New System.Drawing.Point(120, 39)
        Me.cmbTyp.Name = "cmbTyp"
        Me.cmbTyp.Size = New System.Drawing.Size(170, 21)
        Me.cmbTyp.TabIndex = 3
        Me.cmbTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblRiktning
        '
        Me.lblRiktning.Location = New System.Drawing.Point(12, 173)
        Me.lblRiktning.Name = "lblRiktning"
        Me.lblRiktning.Size = New System.Drawing.Size(100, 13)
        Me.lblRiktning.TabIndex = 12
        Me.lblRiktning.Text = "Riktning"
        Me.lblRiktning.AutoSize = True
        '
        'cmbRiktning
        '
        Me.cmbRiktning.Location = New System.Drawing.Point(120, 170)
        Me.cmbRiktning.Name = "cmbRiktning"
        Me.cmbRiktning.Size = New System.Drawing.Size(170, 21)
        Me.cmbRiktning.TabIndex = 13
        Me.cmbRiktning.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblVanster
        '
        Me.lblVanster.Location = New System.Drawing.Point(12, 69)
        Me.lblVanster.Name = "lblVanster"
        Me.lblVanster.Size = New System.Drawing.Size(100, 13)
        Me.lblVanster.TabIndex = 4
        Me.lblVanster.Text = "Värde vänster"
        Me.lblVanster.AutoSize = True
        '
        'edtVanster
        '
        Me.edtVanster.Location = New System.Drawing.Point(120, 66)
        Me.edtVanster.Name = "edtVanster"
        Me.edtVanster.Size = New System.Drawing.Size(70, 20)
        Me.edtVanster.TabIndex = 5
        Me.edtVanster.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblEnhetV
        '
        Me.lblEnhetV.AutoSize = True
        Me.lblEnhetV.Location = New System.Drawing.Point(196, 69)
        Me.lblEnhetV.Name = "lblEnhetV"
        Me.lblEnhetV.TabIndex = 18
        Me.lblEnhetV.Text = "kN"
        '
        'lblHoger
        '
        Me.lblHoger.Location = New System.Drawing.Point(12, 95)
        Me.lblHoger.Name = "lblHoger"
        Me.lblHoger.Size = New System.Drawing.Size(100, 13)
        Me.lblHoger.TabIndex = 6
        Me.lblHoger.Text = "Värde höger"
        Me.lblHoger.AutoSize = True
        '
        'edtHoger
        '
        Me.edtHoger.Location = New System.Drawing.Point(120, 92)
        Me.edtHoger.Name = "edtHoger"
        Me.edtHoger.Size = New System.Drawing.Size(70, 20)
        Me.edtHoger.TabIndex = 7
        Me.edtHoger.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStart
        '
        Me.lblStart.Location = New System.Drawing.Point(12, 121)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.Size = New System.Drawing.Size(100, 13)
        Me.lblStart.TabIndex = 8
        Me.lblStart.Text = "Start från j [m]"
        Me.lblStart.AutoSize = True
        '
        'edtStart
        '
        Me.edtStart.Location = New System.Drawing.Point(120, 118)
        Me.edtStart.Name = "edtStart"
        Me.edtStart.Size = New System.Drawing.Size(70, 20)
        Me.edtStart.TabIndex = 9
        Me.edtStart.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUtbredning
        '
        Me.lblUtbredning.Location = New System.Drawing.Point(12, 147)
        Me.lblUtbredning.Name = "lblUtbredning"
        Me.lblUtbredning.Size = New System.Drawing.Size(100, 13)
        Me.lblUtbredning.TabIndex = 10
        Me.lblUtbredning.Text = "Utbredning [m]"
        Me.lblUtbredning.AutoSize = True
        '
        'edtUtbredning
        '
        Me.edtUtbredning.Location = New System.Drawing.Point(120, 144)
        Me.edtUtbredning.Name = "edtUtbredning"
        Me.edtUtbredning.Size = New System.Drawing.Size(70, 20)
        Me.edtUtbredning.TabIndex = 11
        Me.edtUtbredning.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblStanger
        '
        Me.lblStanger.Location = New System.Drawing.Point(12, 200)
        Me.lblStanger.Name = "lblStanger"
        Me.lblStanger.Size = New System.Drawing.Size(100, 13)
        Me.lblStanger.TabIndex = 14
        Me.lblStanger.Text = "Stänger"
        Me.lblStanger.AutoSize = True
        '
        'edtStanger
        '
        Me.edtStanger.Location = New System.Drawing.Point(120, 197)
        Me.edtStanger.Name = "edtStanger"
        Me.edtStanger.Size = New System.Drawing.Size(170, 20)
        Me.edtStanger.TabIndex = 15
        Me.edtStanger.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(115, 232)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(85, 24)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "Ta bort"
        Me.btnDelete.UseVisualStyleBackColor = True
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(205, 232)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 24)
        Me.OKButton.TabIndex = 17
        Me.OKButton.Text = "Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'dlgKraft
        '
        Me.CancelButton = Me.OKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(302, 268)
        Me.Controls.Add(Me.lblLastTyp)
        Me.Controls.Add(Me.cmbLastTyp)
        Me.Controls.Add(Me.lblTyp)
        Me.Controls.Add(Me.cmbTyp)
        Me.Controls.Add(Me.lblRiktning)
        Me.Controls.Add(Me.cmbRiktning)
        Me.Controls.Add(Me.lblVanster)
        Me.Controls.Add(Me.edtVanster)
        Me.Controls.Add(Me.lblEnhetV)
        Me.Controls.Add(Me.lblHoger)
        Me.Controls.Add(Me.edtHoger)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.edtStart)
        Me.Controls.Add(Me.lblUtbredning)
        Me.Controls.Add(Me.edtUtbredning)
        Me.Controls.Add(Me.lblStanger)
        Me.Controls.Add(Me.edtStanger)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "dlgKraft"
        Me.Text = "Last"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
