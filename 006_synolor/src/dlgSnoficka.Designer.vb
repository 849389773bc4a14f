<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSnoficka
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
        Me.lblHojd = New System.Windows.Forms.Label()
        Me.edtHojd = New System.Windows.Forms.TextBox()
        Me.lblEnhetH = New System.Windows.Forms.Label()
        Me.lblStart = New System.Windows.Forms.Label()
        Me.edtStart = New System.Windows.Forms.TextBox()
        Me.lblEnhetS = New System.Windows.Forms.Label()
        Me.chkMothall = New System.Windows.Forms.CheckBox()
        Me.lblResultat = New System.Windows.Forms.Label()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblHojd
        '
        Me.lblHojd.AutoSize = True
        Me.lblHojd.Location = New System.Drawing.Point(12, 15)
        Me.lblHojd.Name = "lblHojd"
        Me.lblHojd.TabIndex = 0
        Me.lblHojd.Text = "Hinderhöjd h"
        '
        'edtHojd
        '
        Me.edtHojd.Location = New System.Drawing.Point(140, 12)
        Me.edtHojd.Name = "edtHojd"
        Me.edtHojd.Size = New System.Drawing.Size(70, 20)
        Me.edtHojd.TabIndex = 1
        '
        'lblEnhetH
        '
        Me.lblEnhetH.AutoSize = True
        Me.lblEnhetH.Location = New System.Drawing.Point(216, 15)
        Me.lblEnhetH.Name = "lblEnhetH"
        Me.lblEnhetH.TabIndex = 2
        Me.lblEnhetH.Text = "m"
        '
        'lblStart
        '
        Me.lblStart.AutoSize = True
        Me.lblStart.Location = New System.Drawing.Point(12, 45)
        Me.lblStart.Name = "lblStart"
        Me.lblStart.TabIndex = 3
        Me.lblStart.Text = "Hindrets läge x"
        '
        'edtStart
        '
        Me.edtStart.Location = New System.Drawing.Point(140, 42)
        Me.edtStart.Name = "edtStart"
        Me.edtStart.Size = New System.Drawing.Size(70, 20)
        Me.edtStart.TabIndex = 4
        '
        'lblEnhetS
        '
        Me.lblEnhetS.AutoSize = True
        Me.lblEnhetS.Location = New System.Drawing.Point(216, 45)
        Me.lblEnhetS.Name = "lblEnhetS"
        Me.lblEnhetS.TabIndex = 5
        Me.lblEnhetS.Text = "m från vänster ände"
        '
        'chkMothall
        '
        Me.chkMothall.AutoSize = True
        Me.chkMothall.Location = New System.Drawing.Point(12, 75)
        Me.chkMothall.Name = "chkMothall"
        Me.chkMothall.TabIndex = 6
        Me.chkMothall.Text = "Snöficka även till vänster om hindret"
        '
        'lblResultat
        '
        Me.lblResultat.Location = New System.Drawing.Point(12, 105)
        Me.lblResultat.Name = "lblResultat"
        Me.lblResultat.Size = New System.Drawing.Size(336, 40)
        Me.lblResultat.TabIndex = 7
        Me.lblResultat.Text = ""
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(158, 163)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(96, 25)
        Me.btnBacka.TabIndex = 8
        Me.btnBacka.Text = "< Föregående"
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(258, 163)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(90, 25)
        Me.OKButton.TabIndex = 9
        Me.OKButton.Text = "OK"
        '
        'dlgSnoficka
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(360, 200)
        Me.Controls.Add(Me.lblHojd)
        Me.Controls.Add(Me.edtHojd)
        Me.Controls.Add(Me.lblEnhetH)
        Me.Controls.Add(Me.lblStart)
        Me.Controls.Add(Me.edtStart)
        Me.Controls.Add(Me.lblEnhetS)
        Me.Controls.Add(Me.chkMothall)
        Me.Controls.Add(Me.lblResultat)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSnoficka"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Snöficka"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblHojd As System.Windows.Forms.Label
    Friend WithEvents edtHojd As System.Windows.Forms.TextBox
    Friend WithEvents lblEnhetH As System.Windows.Forms.Label
    Friend WithEvents lblStart As System.Windows.Forms.Label
    Friend WithEvents edtStart As System.Windows.Forms.TextBox
    Friend WithEvents lblEnhetS As System.Windows.Forms.Label
    Friend WithEvents chkMothall As System.Windows.Forms.CheckBox
    Friend WithEvents lblResultat As System.Windows.Forms.Label
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
End Class
