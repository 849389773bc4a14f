<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSnowPockets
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.edtb1 = New System.Windows.Forms.TextBox()
        Me.edtb2 = New System.Windows.Forms.TextBox()
        Me.edth = New System.Windows.Forms.TextBox()
        Me.cmbSnowLoad = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblls = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblmys = New System.Windows.Forms.Label()
        Me.lblmy1 = New System.Windows.Forms.Label()
        Me.alpha = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblmyw = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblmy2 = New System.Windows.Forms.Label()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Snöfickor
        Me.PictureBox1.Location = New System.Drawing.Point(143, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(293, 248)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = false
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(5, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(19, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "b1"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(6, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(19, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "b2"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(5, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "h"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(6, 118)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(18, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "sk"
        '
        'edtb1
        '
        Me.edtb1.Location = New System.Drawing.Point(90, 37)
        Me.edtb1.Name = "edtb1"
        Me.edtb1.Size = New System.Drawing.Size(47, 20)
        Me.edtb1.TabIndex = 2
        Me.edtb1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edtb2
        '
        Me.edtb2.Location = New System.Drawing.Point(90, 63)
        Me.edtb2.Name = "edtb2"
        Me.edtb2.Size = New System.Drawing.Size(47, 20)
        Me.edtb2.TabIndex = 3
        Me.edtb2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edth
        '
        Me.edth.Location = New System.Drawing.Point(90, 89)
        Me.edth.Name = "edth"
        Me.edth.Size = New System.Drawing.Size(47, 20)
        Me.edth.TabIndex = 4
        Me.edth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbSnowLoad
        '
        Me.cmbSnowLoad.FormattingEnabled = true
        Me.cmbSnowLoad.Location = New System.Drawing.Point(90, 115)
        Me.cmbSnowLoad.Name = "cmbSnowLoad"
        Me.cmbSnowLoad.Size = New System.Drawing.Size(47, 21)
        Me.cmbSnowLoad.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(3, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "ls ="
        '
        'lblls
        '
        Me.lblls.AutoSize = true
        Me.lblls.Location = New System.Drawing.Point(47, 0)
        Me.lblls.Name = "lblls"
        Me.lblls.Size = New System.Drawing.Size(24, 13)
        Me.lblls.TabIndex = 11
        Me.lblls.Text = "lblls"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(3, 20)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "µs ="
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(3, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 13)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "µw ="
        '
        'lblmys
        '
        Me.lblmys.AutoSize = true
        Me.lblmys.Location = New System.Drawing.Point(47, 20)
        Me.lblmys.Name = "lblmys"
        Me.lblmys.Size = New System.Drawing.Size(35, 13)
        Me.lblmys.TabIndex = 14
        Me.lblmys.Text = "lblmys"
        '
        'lblmy1
        '
        Me.lblmy1.AutoSize = true
        Me.lblmy1.Location = New System.Drawing.Point(47, 60)
        Me.lblmy1.Name = "lblmy1"
        Me.lblmy1.Size = New System.Drawing.Size(36, 13)
        Me.lblmy1.TabIndex = 15
        Me.lblmy1.Text = "lblmy1"
        '
        'alpha
        '
        Me.alpha.Location = New System.Drawing.Point(90, 11)
        Me.alpha.Name = "alpha"
        Me.alpha.Size = New System.Drawing.Size(47, 20)
        Me.alpha.TabIndex = 1
        Me.alpha.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(6, 14)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 13)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "α"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(3, 60)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(28, 13)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "µ1 ="
        '
        'lblmyw
        '
        Me.lblmyw.AutoSize = true
        Me.lblmyw.Location = New System.Drawing.Point(47, 40)
        Me.lblmyw.Name = "lblmyw"
        Me.lblmyw.Size = New System.Drawing.Size(38, 13)
        Me.lblmyw.TabIndex = 19
        Me.lblmyw.Text = "lblmyw"
        '
        'Label10
        '
        Me.Label10.AutoSize = true
        Me.Label10.Location = New System.Drawing.Point(3, 80)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(28, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Text = "µ2 ="
        '
        'lblmy2
        '
        Me.lblmy2.AutoSize = true
        Me.lblmy2.Location = New System.Drawing.Point(47, 80)
        Me.lblmy2.Name = "lblmy2"
        Me.lblmy2.Size = New System.Drawing.Size(36, 13)
        Me.lblmy2.TabIndex = 21
        Me.lblmy2.Text = "lblmy2"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OKButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.OKButton.Location = New System.Drawing.Point(352, 272)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "Stäng"
        Me.OKButton.UseVisualStyleBackColor = true
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.2!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 64.8!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblls, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblmy2, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblmys, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label9, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblmyw, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblmy1, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(8, 160)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(125, 100)
        Me.TableLayoutPanel1.TabIndex = 22
        '
        'dlgSnowPockets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(448, 308)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.alpha)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbSnowLoad)
        Me.Controls.Add(Me.edth)
        Me.Controls.Add(Me.edtb2)
        Me.Controls.Add(Me.edtb1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "dlgSnowPockets"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Flernivåtak och tak nära högre byggnad 5.3.6"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TableLayoutPanel1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents edtb1 As TextBox
    Friend WithEvents edtb2 As TextBox
    Friend WithEvents edth As TextBox
    Friend WithEvents cmbSnowLoad As ComboBox
    Friend WithEvents Label5 As Label
    Friend WithEvents lblls As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents lblmys As Label
    Friend WithEvents lblmy1 As Label
    Friend WithEvents alpha As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents lblmyw As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents lblmy2 As Label
    Friend WithEvents OKButton As Button
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
