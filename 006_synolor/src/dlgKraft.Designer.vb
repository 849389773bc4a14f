<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgKraft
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
        Me.lblLast = New System.Windows.Forms.Label()
        Me.cmbLast = New System.Windows.Forms.ComboBox()
        Me.lblTyp = New System.Windows.Forms.Label()
        Me.cmbTyp = New System.Windows.Forms.ComboBox()
        Me.lblVanster = New System.Windows.Forms.Label()
        Me.edtVanster = New System.Windows.Forms.TextBox()
        Me.lblEnhetV = New System.Windows.Forms.Label()
        Me.lblHoger = New System.Windows.Forms.Label()
        Me.edtHoger = New System.Windows.Forms.TextBox()
        Me.lblEnhetH = New System.Windows.Forms.Label()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.edtStart = New System.Windows.Forms.TextBox()
        Me.lblEnhetS = New System.Windows.Forms.Label()
        Me.lblUtbredning = New System.Windows.Forms.Label()
        Me.edtUtbredning = New System.Windows.Forms.TextBox()
        Me.lblEnhetU = New System.Windows.Forms.Label()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblLast
        '
        Me.lblLast.AutoSize = True
        Me.lblLast.Location = New System.Drawing.Point(12, 15)
        Me.lblLast.Name = "lblLast"
        Me.lblLast.TabIndex = 0
        Me.lblLast.Text = "Lastfall"
        '
        'cmbLast
        '
        Me.cmbLast.Location = New System.Drawing.Point(110, 12)
        Me.cmbLast.Name = "cmbLast"
        Me.cmbLast.Size = New System.Drawing.Size(205, 21)
        Me.cmbLast.TabIndex = 1
        Me.cmbLast.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblTyp
        '
        Me.lblTyp.AutoSize = True
        Me.lblTyp.Location = New System.Drawing.Point(12, 45)
        Me.lblTyp.Name = "lblTyp"
        Me.lblTyp.TabIndex = 2
        Me.lblTyp.Text = "Lasttyp"
        '
        'cmbTyp
        '
        Me.cmbTyp.Location = New System.Drawing.Point(110, 42)
        Me.cmbTyp.Name = "cmbTyp"
        Me.cmbTyp.Size = New System.Drawing.Size(205, 21)
        Me.cmbTyp.TabIndex = 3
        Me.cmbTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblVanster
        '
        Me.lblVanster.AutoSize = True
        Me.lblVanster.Location = New System.Drawing.Point(12, 75)
        Me.lblVanster.Name = "lblVanster"
        Me.lblVanster.TabIndex = 4
        Me.lblVanster.Text = "Värde vänster"
        '
        'edtVanster
        '
        Me.edtVanster.Location = New System.Drawing.Point(110, 72)
        Me.edtVanster.Name = "edtVanster"
        Me.edtVanster.Size = New System.Drawing.Size(80, 20)
        Me.edtVanster.TabIndex = 5
        '
        'lblEnhetV
        '
        Me.lblEnhetV.AutoSize = True
        Me.lblEnhetV.Location = New System.Drawing.Point(196, 75)
        Me.lblEnhetV.Name = "lblEnhetV"
        Me.lblEnhetV.TabIndex = 6
        Me.lblEnhetV.Text = "kN"
        '
        'lblHoger
        '
        Me.lblHoger.AutoSize = True
        Me.lblHoger.Location = New System.Drawing.Point(12, 105)
        Me.lblHoger.Name = "lblHoger"
        Me.lblHoger.TabIndex = 7
        Me.lblHoger.Text = "Värde höger"
        '
        'edtHoger
        '
        Me.edtHoger.Location = New System.Drawing.Point(110, 102)
        Me.edtHoger.Name = "edtHoger"
        Me.edtHoger.Size = New System.Drawing.Size(80, 20)
        Me.edtHoger.TabIndex = 8
        '
        'lblEnhetH
        '
        Me.lblEnhetH.AutoSize = True
        Me.lblEnhetH.Location = New System.Drawing.Point(196, 105)
        Me.lblEnhetH.Name = "lblEnhetH"
        Me.lblEnhetH.TabIndex = 9
        Me.lblEnhetH.Text = "kN/m"
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(12, 135)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.TabIndex = 10
        Me.lblStart.Text = "Läge x"
        '
        'edtStart
        '
        Me.edtStart.Location = New System.Drawing.Point(110, 132)
        Me.edtStart.Name = "edtStart"
        Me.edtStart.Size = New System.Drawing.Size(80, 20)
        Me.edtStart.TabIndex = 11
        '
        'lblEnhetS
        '
        Me.lblEnhetS.AutoSize = True
        Me.lblEnhetS.Location = New System.Drawing.Point(196, 135)
        Me.lblEnhetS.Name = "lblEnhetS"
        Me.lblEnhetS.TabIndex = 12
        Me.lblEnhetS.Text = "m från vänster ände"
        '
        'lblUtbredning
        '
        Me.lblUtbredning.AutoSize = True
        Me.lblUtbredning.Location = New System.Drawing.Point(12, 165)
        Me.lblUtbredning.Name = "lblUtbredning"
        Me.lblUtbredning.TabIndex = 13
        Me.lblUtbredning.Text = "Utbredning"
        '
        'edtUtbredning
        '
        Me.edtUtbredning.Location = New System.Drawing.Point(110, 162)
        Me.edtUtbredning.Name = "edtUtbredning"
        Me.edtUtbredning.Size = New System.Drawing.Size(80, 20)
        Me.edtUtbredning.TabIndex = 14
        '
        'lblEnhetU
        '
        Me.lblEnhetU.AutoSize = True
        Me.lblEnhetU.Location = New System.Drawing.Point(196, 165)
        Me.lblEnhetU.Name = "lblEnhetU"
        Me.lblEnhetU.TabIndex = 15
        Me.lblEnhetU.Text = "m"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(12, 210)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(90, 25)
        Me.btnDelete.TabIndex = 16
        Me.btnDelete.Text = "Ta bort"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(225, 210)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(90, 25)
        Me.OKButton.TabIndex = 17
        Me.OKButton.Text = "OK"
        '
        'dlgKraft
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(330, 250)
        Me.Controls.Add(Me.lblLast)
        Me.Controls.Add(Me.cmbLast)
        Me.Controls.Add(Me.lblTyp)
        Me.Controls.Add(Me.cmbTyp)
        Me.Controls.Add(Me.lblVanster)
        Me.Controls.Add(Me.edtVanster)
        Me.Controls.Add(Me.lblEnhetV)
        Me.Controls.Add(Me.lblHoger)
        Me.Controls.Add(Me.edtHoger)
        Me.Controls.Add(Me.lblEnhetH)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.edtStart)
        Me.Controls.Add(Me.lblEnhetS)
        Me.Controls.Add(Me.lblUtbredning)
        Me.Controls.Add(Me.edtUtbredning)
        Me.Controls.Add(Me.lblEnhetU)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgKraft"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Last"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblLast As System.Windows.Forms.Label
    Friend WithEvents cmbLast As System.Windows.Forms.ComboBox
    Friend WithEvents lblTyp As System.Windows.Forms.Label
    Friend WithEvents cmbTyp As System.Windows.Forms.ComboBox
    Friend WithEvents lblVanster As System.Windows.Forms.Label
    Friend WithEvents edtVanster As System.Windows.Forms.TextBox
    Friend WithEvents lblEnhetV As System.Windows.Forms.Label
    Friend WithEvents lblHoger As System.Windows.Forms.Label
    Friend WithEvents edtHoger As System.Windows.Forms.TextBox
    Friend WithEvents lblEnhetH As System.Windows.Forms.Label
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents edtStart As System.Windows.Forms.TextBox
    Friend WithEvents lblEnhetS As System.Windows.Forms.Label
    Friend WithEvents lblUtbredning As System.Windows.Forms.Label
    Friend WithEvents edtUtbredning As System.Windows.Forms.TextBox
    Friend WithEvents lblEnhetU As System.Windows.Forms.Label
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
