<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlgWindSecondDlg
    Inherits Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label1 = New Label()
        Me.edtHRef = New TextBox()
        Me.Label2 = New Label()
        Me.edtd = New TextBox()
        Me.PictureBox1 = New PictureBox()
        Me.OKButton = New Button()
        Me.Label3 = New Label()
        Me.Label4 = New Label()
        Me.Label5 = New Label()
        Me.Label6 = New Label()
        Me.Label7 = New Label()
        Me.lblCpe1A = New Label()
        Me.lblCpe1B = New Label()
        Me.lblCpe1C = New Label()
        Me.lblCpe1D = New Label()
        Me.lblCpe1E = New Label()
        Me.edtb = New TextBox()
        Me.Label8 = New Label()
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.TableLayoutPanel2 = New TableLayoutPanel()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(13, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "h"
        '
        'edtHRef
        '
        Me.edtHRef.Location = New Point(78, 3)
        Me.edtHRef.Name = "edtHRef"
        Me.edtHRef.Size = New Size(40, 20)
        Me.edtHRef.TabIndex = 1
        Me.edtHRef.TextAlign = HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New Point(3, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(13, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "d"
        '
        'edtd
        '
        Me.edtd.Location = New Point(78, 33)
        Me.edtd.Name = "edtd"
        Me.edtd.Size = New Size(40, 20)
        Me.edtd.TabIndex = 2
        Me.edtd.TextAlign = HorizontalAlignment.Right
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Vind_formfaktorer
        Me.PictureBox1.Location = New Point(161, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New Size(375, 399)
        Me.PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'OKButton
        '
        Me.OKButton.Location = New Point(461, 424)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New Size(75, 23)
        Me.OKButton.TabIndex = 0
        Me.OKButton.Text = "&Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New Point(3, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(51, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Cpe,10 A"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New Point(3, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(51, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Cpe,10 B"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New Point(3, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Size(51, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Cpe,10 C"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New Point(3, 58)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(52, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Cpe,10 D"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New Point(3, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New Size(51, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Cpe,10 E"
        '
        'lblCpe1A
        '
        Me.lblCpe1A.AutoSize = True
        Me.lblCpe1A.Location = New Point(74, 0)
        Me.lblCpe1A.Name = "lblCpe1A"
        Me.lblCpe1A.Size = New Size(49, 13)
        Me.lblCpe1A.TabIndex = 17
        Me.lblCpe1A.Text = "lblCpe1A"
        '
        'lblCpe1B
        '
        Me.lblCpe1B.AutoSize = True
        Me.lblCpe1B.Location = New Point(74, 19)
        Me.lblCpe1B.Name = "lblCpe1B"
        Me.lblCpe1B.Size = New Size(49, 13)
        Me.lblCpe1B.TabIndex = 18
        Me.lblCpe1B.Text = "lblCpe1E"
        '
        'lblCpe1C
        '
        Me.lblCpe1C.AutoSize = True
        Me.lblCpe1C.Location = New Point(74, 38)
        Me.lblCpe1C.Name = "lblCpe1C"
        Me.lblCpe1C.Size = New Size(49, 13)
        Me.lblCpe1C.TabIndex = 19
        Me.lblCpe1C.Text = "lblCpe1E"
        '
        'lblCpe1D
        '
        Me.lblCpe1D.AutoSize = True
        Me.lblCpe1D.Location = New Point(74, 58)
        Me.lblCpe1D.Name = "lblCpe1D"
        Me.lblCpe1D.Size = New Size(49, 13)
        Me.lblCpe1D.TabIndex = 20
        Me.lblCpe1D.Text = "lblCpe1E"
        '
        'lblCpe1E
        '
        Me.lblCpe1E.AutoSize = True
        Me.lblCpe1E.Location = New Point(74, 78)
        Me.lblCpe1E.Name = "lblCpe1E"
        Me.lblCpe1E.Size = New Size(49, 13)
        Me.lblCpe1E.TabIndex = 21
        Me.lblCpe1E.Text = "lblCpe1E"
        '
        'edtb
        '
        Me.edtb.Location = New Point(78, 63)
        Me.edtb.Name = "edtb"
        Me.edtb.Size = New Size(40, 20)
        Me.edtb.TabIndex = 3
        Me.edtb.TextAlign = HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New Point(3, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New Size(13, 13)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "b"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label5, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCpe1E, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Label6, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCpe1D, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCpe1C, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCpe1A, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblCpe1B, 1, 1)
        Me.TableLayoutPanel1.Location = New Point(12, 107)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New Size(143, 98)
        Me.TableLayoutPanel1.TabIndex = 23
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.edtb, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.edtHRef, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.edtd, 1, 1)
        Me.TableLayoutPanel2.Location = New Point(12, 12)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Absolute, 28.0!))
        Me.TableLayoutPanel2.Size = New Size(150, 89)
        Me.TableLayoutPanel2.TabIndex = 24
        '
        'dlgWindSecondDlg
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(548, 459)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgWindSecondDlg"
        Me.StartPosition = FormStartPosition.Manual
        Me.Text = "Formfaktorer utvändig vindlast 7.1"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents edtHRef As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents edtd As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents OKButton As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents lblCpe1A As Label
    Friend WithEvents lblCpe1B As Label
    Friend WithEvents lblCpe1C As Label
    Friend WithEvents lblCpe1D As Label
    Friend WithEvents lblCpe1E As Label
    Friend WithEvents edtb As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
End Class
