<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgStalDim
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
        Me.lblProfil = New System.Windows.Forms.Label()
        Me.lblLky = New System.Windows.Forms.Label()
        Me.edtLky = New System.Windows.Forms.TextBox()
        Me.lblLkz = New System.Windows.Forms.Label()
        Me.edtLkz = New System.Windows.Forms.TextBox()
        Me.chkBuckForh = New System.Windows.Forms.CheckBox()
        Me.chkStagadVeka = New System.Windows.Forms.CheckBox()
        Me.chkStagadKontinuerligt = New System.Windows.Forms.CheckBox()
        Me.lblMomentfordelning = New System.Windows.Forms.Label()
        Me.cmbMomentfordelning = New System.Windows.Forms.ComboBox()
        Me.lblPsi = New System.Windows.Forms.Label()
        Me.edtPsi = New System.Windows.Forms.TextBox()
        Me.btnReCalc = New System.Windows.Forms.Button()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.frameStagningsavstand = New System.Windows.Forms.GroupBox()
        Me.lblL1Ok = New System.Windows.Forms.Label()
        Me.edtL1Ok = New System.Windows.Forms.TextBox()
        Me.lblL1Uk = New System.Windows.Forms.Label()
        Me.edtL1Uk = New System.Windows.Forms.TextBox()
        Me.gridResultat = New System.Windows.Forms.DataGridView()
        CType(Me.gridResultat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frameStagningsavstand.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProfil
        '
        Me.lblProfil.AutoSize = True
        Me.lblProfil.Location = New System.Drawing.Point(12, 12)
        Me.lblProfil.Name = "lblProfil"
        Me.lblProfil.Text = ""
        Me.lblProfil.TabIndex = 0
        '
        'lblLky
        '
        Me.lblLky.AutoSize = True
        Me.lblLky.Location = New System.Drawing.Point(12, 42)
        Me.lblLky.Name = "lblLky"
        Me.lblLky.Text = "Knäcklängd Lcr,y [m]"
        Me.lblLky.TabIndex = 1
        '
        'edtLky
        '
        Me.edtLky.Location = New System.Drawing.Point(200, 39)
        Me.edtLky.Name = "edtLky"
        Me.edtLky.Size = New System.Drawing.Size(60, 20)
        Me.edtLky.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edtLky.TabIndex = 2
        '
        'lblLkz
        '
        Me.lblLkz.AutoSize = True
        Me.lblLkz.Location = New System.Drawing.Point(12, 68)
        Me.lblLkz.Name = "lblLkz"
        Me.lblLkz.Text = "Knäcklängd Lcr,z [m]"
        Me.lblLkz.TabIndex = 3
        '
        'edtLkz
        '
        Me.edtLkz.Location = New System.Drawing.Point(200, 65)
        Me.edtLkz.Name = "edtLkz"
        Me.edtLkz.Size = New System.Drawing.Size(60, 20)
        Me.edtLkz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edtLkz.TabIndex = 4
        '
        'chkBuckForh
        '
        Me.chkBuckForh.AutoSize = True
        Me.chkBuckForh.Location = New System.Drawing.Point(12, 94)
        Me.chkBuckForh.Name = "chkBuckForh"
        Me.chkBuckForh.Text = "Bucklingsförhindrad"
        Me.chkBuckForh.TabIndex = 5
        '
        'chkStagadVeka
        '
        Me.chkStagadVeka.AutoSize = True
        Me.chkStagadVeka.Location = New System.Drawing.Point(12, 118)
        Me.chkStagadVeka.Name = "chkStagadVeka"
        Me.chkStagadVeka.Text = "Tryckt fläns stagad"
        Me.chkStagadVeka.TabIndex = 6
        '
        'chkStagadKontinuerligt
        '
        Me.chkStagadKontinuerligt.AutoSize = True
        Me.chkStagadKontinuerligt.Location = New System.Drawing.Point(200, 118)
        Me.chkStagadKontinuerligt.Name = "chkStagadKontinuerligt"
        Me.chkStagadKontinuerligt.Text = "Kontinuerligt"
        Me.chkStagadKontinuerligt.TabIndex = 7
        '
        'lblMomentfordelning
        '
        Me.lblMomentfordelning.AutoSize = True
        Me.lblMomentfordelning.Location = New System.Drawing.Point(12, 146)
        Me.lblMomentfordelning.Name = "lblMomentfordelning"
        Me.lblMomentfordelning.Text = "Momentfördelning"
        Me.lblMomentfordelning.TabIndex = 8
        '
        'cmbMomentfordelning
        '
        Me.cmbMomentfordelning.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMomentfordelning.Location = New System.Drawing.Point(200, 143)
        Me.cmbMomentfordelning.Name = "cmbMomentfordelning"
        Me.cmbMomentfordelning.Size = New System.Drawing.Size(180, 21)
        Me.cmbMomentfordelning.TabIndex = 9
        '
        'lblPsi
        '
        Me.lblPsi.AutoSize = True
        Me.lblPsi.Location = New System.Drawing.Point(12, 172)
        Me.lblPsi.Name = "lblPsi"
        Me.lblPsi.Text = "ψ, ändmomentkvot"
        Me.lblPsi.TabIndex = 10
        '
        'edtPsi
        '
        Me.edtPsi.Location = New System.Drawing.Point(200, 169)
        Me.edtPsi.Name = "edtPsi"
        Me.edtPsi.Size = New System.Drawing.Size(60, 20)
        Me.edtPsi.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.edtPsi.TabIndex = 11
        '
        'btnReCalc
        '
        Me.btnReCalc.Location = New System.Drawing.Point(212, 364)
        Me.btnReCalc.Name = "btnReCalc"
        Me.btnReCalc.Size = New System.Drawing.Size(85, 25)
        Me.btnReCalc.Text = "Beräkna"
        Me.btnReCalc.TabIndex = 12
        '
        'btnBacka
        '
        Me.btnBacka.Location = New System.Drawing.Point(12, 364)
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.Size = New System.Drawing.Size(100, 25)
        Me.btnBacka.Text = "< Föregående"
        Me.btnBacka.TabIndex = 13
        '
        'OKButton
        '
        Me.OKButton.Location = New System.Drawing.Point(303, 364)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(85, 25)
        Me.OKButton.Text = "OK"
        Me.OKButton.TabIndex = 14
        '
        'frameStagningsavstand
        '
        Me.frameStagningsavstand.Controls.Add(Me.lblL1Ok)
        Me.frameStagningsavstand.Controls.Add(Me.edtL1Ok)
        Me.frameStagningsavstand.Controls.Add(Me.lblL1Uk)
        Me.frameStagningsavstand.Controls.Add(Me.edtL1Uk)
        Me.frameStagningsavstand.Location = New System.Drawing.Point(12, 143)
        Me.frameStagningsavstand.Name = "frameStagningsavstand"
        Me.frameStagningsavstand.Size = New System.Drawing.Size(376, 70)
        Me.frameStagningsavstand.Text = "Avstånd mellan stagpunkter"
        Me.lblL1Ok.AutoSize = True
        Me.lblL1Ok.Location = New System.Drawing.Point(8, 20)
        Me.lblL1Ok.Name = "lblL1Ok"
        Me.lblL1Ok.Text = "Överkant [m]"
        Me.edtL1Ok.Location = New System.Drawing.Point(188, 17)
        Me.edtL1Ok.Name = "edtL1Ok"
        Me.edtL1Ok.Size = New System.Drawing.Size(60, 20)
        Me.edtL1Ok.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.lblL1Uk.AutoSize = True
        Me.lblL1Uk.Location = New System.Drawing.Point(8, 44)
        Me.lblL1Uk.Name = "lblL1Uk"
        Me.lblL1Uk.Text = "Underkant [m]"
        Me.edtL1Uk.Location = New System.Drawing.Point(188, 41)
        Me.edtL1Uk.Name = "edtL1Uk"
        Me.edtL1Uk.Size = New System.Drawing.Size(60, 20)
        Me.edtL1Uk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'gridResultat
        '
        Me.gridResultat.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gridResultat.Location = New System.Drawing.Point(12, 220)
        Me.gridResultat.Name = "gridResultat"
        Me.gridResultat.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.gridResultat.Size = New System.Drawing.Size(425, 132)
        '
        'dlgStalDim
        '
        Me.AcceptButton = Me.OKButton
        Me.ClientSize = New System.Drawing.Size(450, 400)
        Me.Controls.Add(Me.lblProfil)
        Me.Controls.Add(Me.lblLky)
        Me.Controls.Add(Me.edtLky)
        Me.Controls.Add(Me.lblLkz)
        Me.Controls.Add(Me.edtLkz)
        Me.Controls.Add(Me.chkBuckForh)
        Me.Controls.Add(Me.chkStagadVeka)
        Me.Controls.Add(Me.chkStagadKontinuerligt)
        Me.Controls.Add(Me.lblMomentfordelning)
        Me.Controls.Add(Me.cmbMomentfordelning)
        Me.Controls.Add(Me.lblPsi)
        Me.Controls.Add(Me.edtPsi)
        Me.Controls.Add(Me.btnReCalc)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.frameStagningsavstand)
        Me.Controls.Add(Me.gridResultat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgStalDim"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Dimensionering stålprofil"
        CType(Me.gridResultat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frameStagningsavstand.ResumeLayout(False)
        Me.frameStagningsavstand.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents lblProfil As System.Windows.Forms.Label
    Friend WithEvents lblLky As System.Windows.Forms.Label
    Friend WithEvents edtLky As System.Windows.Forms.TextBox
    Friend WithEvents lblLkz As System.Windows.Forms.Label
    Friend WithEvents edtLkz As System.Windows.Forms.TextBox
    Friend WithEvents chkBuckForh As System.Windows.Forms.CheckBox
    Friend WithEvents chkStagadVeka As System.Windows.Forms.CheckBox
    Friend WithEvents chkStagadKontinuerligt As System.Windows.Forms.CheckBox
    Friend WithEvents lblMomentfordelning As System.Windows.Forms.Label
    Friend WithEvents cmbMomentfordelning As System.Windows.Forms.ComboBox
    Friend WithEvents lblPsi As System.Windows.Forms.Label
    Friend WithEvents edtPsi As System.Windows.Forms.TextBox
    Friend WithEvents btnReCalc As System.Windows.Forms.Button
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents frameStagningsavstand As System.Windows.Forms.GroupBox
    Friend WithEvents lblL1Ok As System.Windows.Forms.Label
    Friend WithEvents edtL1Ok As System.Windows.Forms.TextBox
    Friend WithEvents lblL1Uk As System.Windows.Forms.Label
    Friend WithEvents edtL1Uk As System.Windows.Forms.TextBox
    Friend WithEvents gridResultat As System.Windows.Forms.DataGridView
End Class
