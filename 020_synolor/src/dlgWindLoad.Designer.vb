<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgWindLoad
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cmbWindLoads = New System.Windows.Forms.ComboBox()
        Me.btnListCitiesWindLoads = New System.Windows.Forms.Button()
        Me.cmbTerrainType = New System.Windows.Forms.ComboBox()
        Me.edtHeightRef = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblqp = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Referensvindhastighet"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Terrängtyp"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(144, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Höjd över omgivande terräng"
        '
        'cmbWindLoads
        '
        Me.cmbWindLoads.FormattingEnabled = True
        Me.cmbWindLoads.Location = New System.Drawing.Point(168, 11)
        Me.cmbWindLoads.Name = "cmbWindLoads"
        Me.cmbWindLoads.Size = New System.Drawing.Size(52, 21)
        Me.cmbWindLoads.TabIndex = 1
        '
        'btnListCitiesWindLoads
        '
        Me.btnListCitiesWindLoads.Location = New System.Drawing.Point(226, 10)
        Me.btnListCitiesWindLoads.Name = "btnListCitiesWindLoads"
        Me.btnListCitiesWindLoads.Size = New System.Drawing.Size(34, 21)
        Me.btnListCitiesWindLoads.TabIndex = 2
        Me.btnListCitiesWindLoads.Text = ">"
        Me.btnListCitiesWindLoads.UseVisualStyleBackColor = True
        '
        'cmbTerrainType
        '
        Me.cmbTerrainType.FormattingEnabled = True
        Me.cmbTerrainType.Location = New System.Drawing.Point(168, 37)
        Me.cmbTerrainType.Name = "cmbTerrainType"
        Me.cmbTerrainType.Size = New System.Drawing.Size(52, 21)
        Me.cmbTerrainType.TabIndex = 3
        '
        'edtHeightRef
        '
        Me.edtHeightRef.Location = New System.Drawing.Point(168, 64)
        Me.edtHeightRef.Name = "edtHeightRef"
        Me.edtHeightRef.Size = New System.Drawing.Size(52, 20)
        Me.edtHeightRef.TabIndex = 4
        Me.edtHeightRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Resultat"
        '
        'lblqp
        '
        Me.lblqp.AutoSize = True
        Me.lblqp.Location = New System.Drawing.Point(168, 97)
        Me.lblqp.Name = "lblqp"
        Me.lblqp.Size = New System.Drawing.Size(29, 13)
        Me.lblqp.TabIndex = 8
        Me.lblqp.Text = "lblqp"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OKButton.Location = New System.Drawing.Point(500, 264)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.psifaktorer
        Me.PictureBox1.Location = New System.Drawing.Point(291, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(293, 247)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'dlgWindLoad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(596, 300)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.lblqp)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.edtHeightRef)
        Me.Controls.Add(Me.cmbTerrainType)
        Me.Controls.Add(Me.btnListCitiesWindLoads)
        Me.Controls.Add(Me.cmbWindLoads)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgWindLoad"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Kar. hastighetstryck EKS Tabell C-10a "
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cmbVref As System.Windows.Forms.ComboBox
    Friend WithEvents btnListaStaderVindlast As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbWindLoads As System.Windows.Forms.ComboBox
    Friend WithEvents btnListCitiesWindLoads As System.Windows.Forms.Button
    Friend WithEvents cmbTerrainType As System.Windows.Forms.ComboBox
    Friend WithEvents edtHeightRef As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblqp As System.Windows.Forms.Label
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As PictureBox
End Class
