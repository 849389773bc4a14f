<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgGeometri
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgGeometri))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.edtL1 = New System.Windows.Forms.TextBox
        Me.edtz = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.edtThickness = New System.Windows.Forms.TextBox
        Me.edtWidth = New System.Windows.Forms.TextBox
        Me.edtHeight = New System.Windows.Forms.TextBox
        Me.OKButton = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        ' 
        ' GroupBox1
        ' 
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.edtL1)
        Me.GroupBox1.Controls.Add(Me.edtz)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.edtThickness)
        Me.GroupBox1.Controls.Add(Me.edtWidth)
        Me.GroupBox1.Controls.Add(Me.edtHeight)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(133, 160)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Geometri [mm]"
        ' 
        ' Label5
        ' 
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 13)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "L1"
        ' 
        ' edtL1
        ' 
        Me.edtL1.Enabled = False
        Me.edtL1.Location = New System.Drawing.Point(70, 71)
        Me.edtL1.Name = "edtL1"
        Me.edtL1.Size = New System.Drawing.Size(42, 20)
        Me.edtL1.TabIndex = 2
        Me.edtL1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' edtz
        ' 
        Me.edtz.Location = New System.Drawing.Point(70, 123)
        Me.edtz.Name = "edtz"
        Me.edtz.Size = New System.Drawing.Size(42, 20)
        Me.edtz.TabIndex = 4
        Me.edtz.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' Label4
        ' 
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 126)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(12, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "z"
        ' 
        ' Label3
        ' 
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "t"
        ' 
        ' Label2
        ' 
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "L"
        ' 
        ' Label1
        ' 
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "h"
        ' 
        ' edtThickness
        ' 
        Me.edtThickness.Location = New System.Drawing.Point(70, 97)
        Me.edtThickness.Name = "edtThickness"
        Me.edtThickness.Size = New System.Drawing.Size(42, 20)
        Me.edtThickness.TabIndex = 3
        Me.edtThickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' edtWidth
        ' 
        Me.edtWidth.Location = New System.Drawing.Point(70, 45)
        Me.edtWidth.Name = "edtWidth"
        Me.edtWidth.Size = New System.Drawing.Size(42, 20)
        Me.edtWidth.TabIndex = 1
        Me.edtWidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' edtHeight
        ' 
        Me.edtHeight.Location = New System.Drawing.Point(70, 19)
        Me.edtHeight.Name = "edtHeight"
        Me.edtHeight.Size = New System.Drawing.Size(42, 20)
        Me.edtHeight.TabIndex = 0
        Me.edtHeight.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        ' 
        ' OKButton
        ' 
        Me.OKButton.Location = New System.Drawing.Point(61, 191)
        Me.OKButton.Name = "OKButton"
        Me.OKButton.Size = New System.Drawing.Size(84, 24)
        Me.OKButton.TabIndex = 5
        Me.OKButton.Text = "Stäng"
        Me.OKButton.UseVisualStyleBackColor = True
        ' 
        ' dlgGeometri
        ' 
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(154, 248)
        Me.Controls.Add(Me.OKButton)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgGeometri"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Geometri"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents edtThickness As System.Windows.Forms.TextBox
    Friend WithEvents edtWidth As System.Windows.Forms.TextBox
    Friend WithEvents edtHeight As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents edtz As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents edtL1 As System.Windows.Forms.TextBox
End Class
