<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTvarSnittsData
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

    Friend WithEvents lblTvarsnitt As System.Windows.Forms.Label
    Friend WithEvents lstTvarsnitt As System.Windows.Forms.ListBox
    Friend WithEvents btnNyMatt As System.Windows.Forms.Button
    Friend WithEvents btnNyIyArea As System.Windows.Forms.Button
    Friend WithEvents btnAndra As System.Windows.Forms.Button
    Friend WithEvents btnTaBort As System.Windows.Forms.Button
    Friend WithEvents grpStangTyp As System.Windows.Forms.GroupBox
    Friend WithEvents lblStangTyp As System.Windows.Forms.Label
    Friend WithEvents cmbStangTyp As System.Windows.Forms.ComboBox
    Friend WithEvents lblSektion As System.Windows.Forms.Label
    Friend WithEvents cmbTvarsnitt As System.Windows.Forms.ComboBox
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTvarsnitt = New System.Windows.Forms.Label()
        Me.lstTvarsnitt = New System.Windows.Forms.ListBox()
        Me.btnNyMatt = New System.Windows.Forms.Button()
        Me.btnNyIyArea = New System.Windows.Forms.Button()
        Me.btnAndra = New System.Windows.Forms.Button()
        Me.btnTaBort = New System.Windows.Forms.Button()
        Me.grpStangTyp = New System.Windows.Forms.GroupBox()
        Me.lblStangTyp = New System.Windows.Forms.Label()
        Me.cmbStangTyp = New System.Windows.Forms.ComboBox()
        Me.lblSektion = New System.Windows.Forms.Label()
        Me.cmbTvarsnitt = New System.Windows.Forms.ComboBox()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.grpStangTyp.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTvarsnitt
        '
        Me.lblTvarsnitt.Location = New System.Drawing.Point(12, 9)
        Me.lblTvarsnitt.Name = "lblTvarsnitt"
        Me.lblTvarsnitt.Size = New System.Drawing.Size(100, 13)
        Me.lblTvarsnitt.TabIndex = 0
        Me.lblTvarsnitt.Text = "Tvärsnitt"
        Me.lblTvarsnitt.AutoSize = True
        '
        'lstTvarsnitt
        '
        Me.lstTvarsnitt.Location = New System.Drawing.Point(12, 27)
        Me.lstTvarsnitt.Name = "lstTvarsnitt"
        Me.lstTvarsnitt.Size = New System.Drawing.Size(300, 108)
        Me.lstTvarsnitt.TabIndex = 1
        '
        'btnNyMatt
        '
        Me.btnNyMatt.Location = New System.Drawing.Point(320, 27)
        Me.btnNyMatt.Name = "btnNyMatt"
        Me.btnNyMatt.Size = New System.Drawing.Size(110, 24)
        Me.btnNyMatt.TabIndex = 2
        Me.btnNyMatt.Text = "Nytt, mått"
        Me.btnNyMatt.UseVisualStyleBackColor = True
        '
        'btnNyIyArea
        '
        Me.btnNyIyArea.Location = New System.Drawing.Point(320, 55)
        Me.btnNyIyArea.Name = "btnNyIyArea"
        Me.btnNyIyArea.Size = New System.Drawing.Size(110, 24)
        Me.btnNyIyArea.TabIndex = 3
        Me.btnNyIyArea.Text = "Nytt, Iy och A"
        Me.btnNyIyArea.UseVisualStyleBackColor = True
        '
        'btnAndra
        '
        Me.btnAndra.Location = New System.Drawing.Point(320, 83)
        Me.btnAndra.Name = "btnAndra"
        Me.btnAndra.Size = New System.Drawing.Size(110, 24)
        Me.btnAndra.TabIndex = 4
        Me.btnAndra.Text = "Ändra..."
        Me.btnAndra.UseVisualStyleBackColor = True
        '
        'btnTaBort
        '
        Me.btnTaBort.Location = New System.Drawing.Point(320, 111)
        Me.btnTaBort.Name = "btnTaBort"
        Me.btnTaBort.Size = New System.Drawing.Size(110, 24)
        Me.btnTaBort.TabIndex = 5
        Me.btnTaBort.Text = "Ta bort"
        Me.btnTaBort.UseVisualStyleBackColor = True
        '
        'grpStangTyp
        '
        Me.grpStangTyp.Controls.Add(Me.lblStangTyp)
        Me.grpStangTyp.Controls.Add(Me.cmbStangTyp)
        Me.grpStangTyp.Controls.Add(Me.lblSektion)
        Me.grpStangTyp.Controls.Add(Me.cmbTvarsnitt)
        Me.grpStangTyp.Location = New System.Drawing.Point(12, 145)
        Me.grpStangTyp.Name = "grpStangTyp"
        Me.grpStangTyp.Size = New System.Drawing.Size(418, 55)
        Me.grpStangTyp.TabIndex = 6
        Me.grpStangTyp.Text = "Stångtypernas tvärsnitt"
        Me.grpStangTyp.TabStop = False
        '
        'lblStangTyp
        '
        Me.lblStangTyp.Location = New System.Drawing.Point(10, 24)
        Me.lblStangTyp.Name = "lblStangTyp"
        Me.lblStangTyp.Size = New System.Drawing.Size(60, 13)
        Me.lblStangTyp.TabIndex = 7
        Me.lblStangTyp.Text = "Stångtyp"
        Me.lblStangTyp.AutoSize = True
        '
        'cmbStangTyp
        '
        Me.cmbStangTyp.Location = New System.Drawing.Point(70, 20)
        Me.cmbStangTyp.Name = "cmbStangTyp"
        Me.cmbStangTyp.Size = New System.Drawing.Size(130, 21)
        Me.cmbStangTyp.TabIndex = 8
        Me.cmbStangTyp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'lblSektion
        '
        Me.lblSektion.Location = New System.Drawing.Point(215, 24)
        Me.lblSektion.Name = "lblSektion"
        Me.lblSektion.Size = New System.Drawing.Size(60, 13)
        Me.lblSektion.TabIndex = 9
        Me.lblSektion.Text = "Tvärsnitt"
        Me.lblSektion.AutoSize = True
        '
        'cmbTvarsnitt
        '
        Me.cmbTvarsnitt.Location = New System.Drawing.Point(275, 20)
        Me.cmbTvarsnitt.Name = "cmbTvarsnitt"
        Me.cmbTvarsnitt.Size = New System.Drawing.Size(130, 21)
        Me.cmbTvarsnitt.TabIndex = 10
        Me.cmbTvarsnitt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(250, 212)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(88, 24)
        Me.btnBacka.TabIndex = 11
        Me.btnBacka.Text = "< Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(342, 212)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(88, 24)
        Me.OKButton.TabIndex = 12
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'dlgTvarSnittsData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 248)
        Me.Controls.Add(Me.lblTvarsnitt)
        Me.Controls.Add(Me.lstTvarsnitt)
        Me.Controls.Add(Me.btnNyMatt)
        Me.Controls.Add(Me.btnNyIyArea)
        Me.Controls.Add(Me.btnAndra)
        Me.Controls.Add(Me.btnTaBort)
        Me.Controls.Add(Me.grpStangTyp)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.Name = "dlgTvarSnittsData"
        Me.Text = "Tvärsnitt"
        Me.grpStangTyp.ResumeLayout(False)
        Me.grpStangTyp.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
