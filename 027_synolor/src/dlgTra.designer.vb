<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTra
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

    Friend WithEvents Frame3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkStagadVeka As System.Windows.Forms.CheckBox
    Friend WithEvents frameStagningsavstand As System.Windows.Forms.GroupBox
    Friend WithEvents edtLvok As System.Windows.Forms.TextBox
    Friend WithEvents edtLvuk As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnBalkDimension As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents frameSvikt As System.Windows.Forms.GroupBox
    Friend WithEvents btnSviktStyvhet As System.Windows.Forms.Button
    Friend WithEvents edtStyvhetVinkelrat As System.Windows.Forms.TextBox
    Friend WithEvents chkSamvMedSpanskiva As System.Windows.Forms.CheckBox
    Friend WithEvents lblStyvhet As System.Windows.Forms.Label
    Friend WithEvents cmbMaterial As System.Windows.Forms.ComboBox
    Friend WithEvents cmbKlimatklass As System.Windows.Forms.ComboBox
    Friend WithEvents edtBredd As System.Windows.Forms.TextBox
    Friend WithEvents edtHojd As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkExponerad As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgTra))
        Me.Frame3 = New System.Windows.Forms.GroupBox()
        Me.chkStagadVeka = New System.Windows.Forms.CheckBox()
        Me.frameStagningsavstand = New System.Windows.Forms.GroupBox()
        Me.edtLvok = New System.Windows.Forms.TextBox()
        Me.edtLvuk = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnBalkDimension = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.frameSvikt = New System.Windows.Forms.GroupBox()
        Me.btnSviktStyvhet = New System.Windows.Forms.Button()
        Me.edtStyvhetVinkelrat = New System.Windows.Forms.TextBox()
        Me.chkSamvMedSpanskiva = New System.Windows.Forms.CheckBox()
        Me.lblStyvhet = New System.Windows.Forms.Label()
        Me.cmbMaterial = New System.Windows.Forms.ComboBox()
        Me.cmbKlimatklass = New System.Windows.Forms.ComboBox()
        Me.edtBredd = New System.Windows.Forms.TextBox()
        Me.edtHojd = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkExponerad = New System.Windows.Forms.CheckBox()
        Me.Frame3.SuspendLayout()
        Me.frameStagningsavstand.SuspendLayout()
        Me.frameSvikt.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me.chkStagadVeka)
        Me.Frame3.Controls.Add(Me.frameStagningsavstand)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(12, 141)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.Size = New System.Drawing.Size(245, 99)
        Me.Frame3.TabIndex = 6
        Me.Frame3.TabStop = False
        Me.Frame3.Text = "Stagning"
        '
        'chkStagadVeka
        '
        Me.chkStagadVeka.AutoSize = True
        Me.chkStagadVeka.BackColor = System.Drawing.SystemColors.Control
        Me.chkStagadVeka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkStagadVeka.Location = New System.Drawing.Point(8, 16)
        Me.chkStagadVeka.Name = "chkStagadVeka"
        Me.chkStagadVeka.Size = New System.Drawing.Size(141, 17)
        Me.chkStagadVeka.TabIndex = 6
        Me.chkStagadVeka.Text = "Stagad i veka riktningen"
        Me.chkStagadVeka.UseVisualStyleBackColor = True
        '
        'frameStagningsavstand
        '
        Me.frameStagningsavstand.BackColor = System.Drawing.SystemColors.Control
        Me.frameStagningsavstand.Controls.Add(Me.edtLvok)
        Me.frameStagningsavstand.Controls.Add(Me.edtLvuk)
        Me.frameStagningsavstand.Controls.Add(Me.Label10)
        Me.frameStagningsavstand.Controls.Add(Me.Label9)
        Me.frameStagningsavstand.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameStagningsavstand.Location = New System.Drawing.Point(8, 40)
        Me.frameStagningsavstand.Name = "frameStagningsavstand"
        Me.frameStagningsavstand.Size = New System.Drawing.Size(139, 50)
        Me.frameStagningsavstand.TabIndex = 7
        Me.frameStagningsavstand.TabStop = False
        Me.frameStagningsavstand.Text = "Stagningsavstånd [m]"
        '
        'edtLvok
        '
        Me.edtLvok.BackColor = System.Drawing.SystemColors.Window
        Me.edtLvok.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtLvok.Location = New System.Drawing.Point(24, 24)
        Me.edtLvok.Name = "edtLvok"
        Me.edtLvok.Size = New System.Drawing.Size(41, 20)
        Me.edtLvok.TabIndex = 7
        Me.edtLvok.Text = "Text1"
        Me.edtLvok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtLvuk
        '
        Me.edtLvuk.BackColor = System.Drawing.SystemColors.Window
        Me.edtLvuk.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtLvuk.Location = New System.Drawing.Point(89, 24)
        Me.edtLvuk.Name = "edtLvuk"
        Me.edtLvuk.Size = New System.Drawing.Size(41, 20)
        Me.edtLvuk.TabIndex = 8
        Me.edtLvuk.Text = "Text2"
        Me.edtLvuk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(6, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(19, 13)
        Me.Label10.TabIndex = 23
        Me.Label10.Text = "ök"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(71, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(19, 13)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "uk"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 118)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Bredd"
        '
        'btnBalkDimension
        '
        Me.btnBalkDimension.BackColor = System.Drawing.SystemColors.Control
        Me.btnBalkDimension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBalkDimension.Location = New System.Drawing.Point(151, 89)
        Me.btnBalkDimension.Name = "btnBalkDimension"
        Me.btnBalkDimension.Size = New System.Drawing.Size(29, 20)
        Me.btnBalkDimension.TabIndex = 4
        Me.btnBalkDimension.Text = ">>"
        Me.btnBalkDimension.UseVisualStyleBackColor = True
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnBacka.Location = New System.Drawing.Point(78, 326)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(91, 25)
        Me.btnBacka.TabIndex = 14
        Me.btnBacka.Text = "< &Föregående"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'frameSvikt
        '
        Me.frameSvikt.BackColor = System.Drawing.SystemColors.Control
        Me.frameSvikt.Controls.Add(Me.btnSviktStyvhet)
        Me.frameSvikt.Controls.Add(Me.edtStyvhetVinkelrat)
        Me.frameSvikt.Controls.Add(Me.chkSamvMedSpanskiva)
        Me.frameSvikt.Controls.Add(Me.lblStyvhet)
        Me.frameSvikt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frameSvikt.Location = New System.Drawing.Point(13, 246)
        Me.frameSvikt.Name = "frameSvikt"
        Me.frameSvikt.Size = New System.Drawing.Size(244, 74)
        Me.frameSvikt.TabIndex = 9
        Me.frameSvikt.TabStop = False
        Me.frameSvikt.Text = "Svikt"
        '
        'btnSviktStyvhet
        '
        Me.btnSviktStyvhet.BackColor = System.Drawing.SystemColors.Control
        Me.btnSviktStyvhet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSviktStyvhet.Location = New System.Drawing.Point(185, 18)
        Me.btnSviktStyvhet.Name = "btnSviktStyvhet"
        Me.btnSviktStyvhet.Size = New System.Drawing.Size(34, 20)
        Me.btnSviktStyvhet.TabIndex = 11
        Me.btnSviktStyvhet.Text = ">>"
        Me.btnSviktStyvhet.UseVisualStyleBackColor = True
        '
        'edtStyvhetVinkelrat
        '
        Me.edtStyvhetVinkelrat.BackColor = System.Drawing.SystemColors.Window
        Me.edtStyvhetVinkelrat.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtStyvhetVinkelrat.Location = New System.Drawing.Point(138, 19)
        Me.edtStyvhetVinkelrat.Name = "edtStyvhetVinkelrat"
        Me.edtStyvhetVinkelrat.Size = New System.Drawing.Size(41, 20)
        Me.edtStyvhetVinkelrat.TabIndex = 10
        Me.edtStyvhetVinkelrat.Text = "Text3"
        Me.edtStyvhetVinkelrat.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chkSamvMedSpanskiva
        '
        Me.chkSamvMedSpanskiva.AutoSize = True
        Me.chkSamvMedSpanskiva.BackColor = System.Drawing.SystemColors.Control
        Me.chkSamvMedSpanskiva.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSamvMedSpanskiva.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSamvMedSpanskiva.Location = New System.Drawing.Point(5, 45)
        Me.chkSamvMedSpanskiva.Name = "chkSamvMedSpanskiva"
        Me.chkSamvMedSpanskiva.Size = New System.Drawing.Size(154, 17)
        Me.chkSamvMedSpanskiva.TabIndex = 12
        Me.chkSamvMedSpanskiva.Text = "Samverkan med spånskiva"
        Me.chkSamvMedSpanskiva.UseVisualStyleBackColor = True
        '
        'lblStyvhet
        '
        Me.lblStyvhet.AutoSize = True
        Me.lblStyvhet.BackColor = System.Drawing.SystemColors.Control
        Me.lblStyvhet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblStyvhet.Location = New System.Drawing.Point(6, 22)
        Me.lblStyvhet.Name = "lblStyvhet"
        Me.lblStyvhet.Size = New System.Drawing.Size(89, 13)
        Me.lblStyvhet.TabIndex = 15
        Me.lblStyvhet.Text = "Styvhet vinkelrätt"
        '
        'cmbMaterial
        '
        Me.cmbMaterial.BackColor = System.Drawing.SystemColors.Window
        Me.cmbMaterial.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbMaterial.Location = New System.Drawing.Point(76, 62)
        Me.cmbMaterial.Name = "cmbMaterial"
        Me.cmbMaterial.Size = New System.Drawing.Size(139, 21)
        Me.cmbMaterial.TabIndex = 2
        Me.cmbMaterial.Text = "Combo2"
        '
        'cmbKlimatklass
        '
        Me.cmbKlimatklass.BackColor = System.Drawing.SystemColors.Window
        Me.cmbKlimatklass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbKlimatklass.Location = New System.Drawing.Point(76, 12)
        Me.cmbKlimatklass.Name = "cmbKlimatklass"
        Me.cmbKlimatklass.Size = New System.Drawing.Size(139, 21)
        Me.cmbKlimatklass.TabIndex = 1
        Me.cmbKlimatklass.Text = "Combo1"
        '
        'edtBredd
        '
        Me.edtBredd.BackColor = System.Drawing.SystemColors.Window
        Me.edtBredd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtBredd.Location = New System.Drawing.Point(76, 115)
        Me.edtBredd.Name = "edtBredd"
        Me.edtBredd.Size = New System.Drawing.Size(41, 20)
        Me.edtBredd.TabIndex = 5
        Me.edtBredd.Text = "Text2"
        Me.edtBredd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtHojd
        '
        Me.edtHojd.BackColor = System.Drawing.SystemColors.Window
        Me.edtHojd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtHojd.Location = New System.Drawing.Point(75, 89)
        Me.edtHojd.Name = "edtHojd"
        Me.edtHojd.Size = New System.Drawing.Size(41, 20)
        Me.edtHojd.TabIndex = 3
        Me.edtHojd.Text = "Text1"
        Me.edtHojd.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.Location = New System.Drawing.Point(175, 326)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(82, 25)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "OK"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(123, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "mm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(122, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Text = "mm"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 65)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Material"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(12, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Klimatklass"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(12, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Höjd"
        '
        'chkExponerad
        '
        Me.chkExponerad.AutoSize = True
        Me.chkExponerad.BackColor = System.Drawing.SystemColors.Control
        Me.chkExponerad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkExponerad.Location = New System.Drawing.Point(12, 39)
        Me.chkExponerad.Name = "chkExponerad"
        Me.chkExponerad.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.chkExponerad.Size = New System.Drawing.Size(77, 17)
        Me.chkExponerad.TabIndex = 8
        Me.chkExponerad.Text = "Exponerad"
        Me.chkExponerad.UseVisualStyleBackColor = True
        '
        'dlgTra
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(269, 362)
        Me.Controls.Add(Me.chkExponerad)
        Me.Controls.Add(Me.Frame3)
        Me.Controls.Add(Me.btnBalkDimension)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.frameSvikt)
        Me.Controls.Add(Me.cmbMaterial)
        Me.Controls.Add(Me.cmbKlimatklass)
        Me.Controls.Add(Me.edtBredd)
        Me.Controls.Add(Me.edtHojd)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTra"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Material"
        Me.Frame3.ResumeLayout(False)
        Me.Frame3.PerformLayout()
        Me.frameStagningsavstand.ResumeLayout(False)
        Me.frameStagningsavstand.PerformLayout()
        Me.frameSvikt.ResumeLayout(False)
        Me.frameSvikt.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
