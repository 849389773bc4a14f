<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dlgSnittKrafter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            cyraDex.frm.MeSetSize(Me)
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtnGiven As System.Windows.Forms.RadioButton
    Friend WithEvents FrameAntalJarn As System.Windows.Forms.GroupBox
    Friend WithEvents edtAntalJarn As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbtnDimensionera As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnSymmetrisk As System.Windows.Forms.RadioButton
    Friend WithEvents btnBacka As System.Windows.Forms.Button
    Friend WithEvents edtNexc As System.Windows.Forms.TextBox
    Friend WithEvents edtNsdBrott As System.Windows.Forms.TextBox
    Friend WithEvents edtMsdBrott As System.Windows.Forms.TextBox
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it Using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSnittKrafter))
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me.rbtnGiven = New System.Windows.Forms.RadioButton()
        Me.rbtnDimensionera = New System.Windows.Forms.RadioButton()
        Me.FrameAntalJarn = New System.Windows.Forms.GroupBox()
        Me.edtAntalJarn = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.rbtnSymmetrisk = New System.Windows.Forms.RadioButton()
        Me.btnBacka = New System.Windows.Forms.Button()
        Me.edtNexc = New System.Windows.Forms.TextBox()
        Me.edtNsdBrott = New System.Windows.Forms.TextBox()
        Me.edtMsdBrott = New System.Windows.Forms.TextBox()
        Me.OKButton = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Frame1.SuspendLayout()
        Me.FrameAntalJarn.SuspendLayout()
        Me.SuspendLayout()
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.rbtnGiven)
        Me.Frame1.Controls.Add(Me.rbtnDimensionera)
        Me.Frame1.Controls.Add(Me.FrameAntalJarn)
        Me.Frame1.Controls.Add(Me.rbtnSymmetrisk)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.Frame1, "Frame1")
        Me.Frame1.Name = "Frame1"
        Me.Frame1.TabStop = False
        '
        'rbtnGiven
        '
        resources.ApplyResources(Me.rbtnGiven, "rbtnGiven")
        Me.rbtnGiven.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnGiven.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnGiven.Name = "rbtnGiven"
        Me.rbtnGiven.UseVisualStyleBackColor = True
        '
        'rbtnDimensionera
        '
        resources.ApplyResources(Me.rbtnDimensionera, "rbtnDimensionera")
        Me.rbtnDimensionera.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnDimensionera.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnDimensionera.Name = "rbtnDimensionera"
        Me.rbtnDimensionera.UseVisualStyleBackColor = True
        '
        'FrameAntalJarn
        '
        Me.FrameAntalJarn.BackColor = System.Drawing.SystemColors.Control
        Me.FrameAntalJarn.Controls.Add(Me.edtAntalJarn)
        Me.FrameAntalJarn.Controls.Add(Me.Label4)
        Me.FrameAntalJarn.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.FrameAntalJarn, "FrameAntalJarn")
        Me.FrameAntalJarn.Name = "FrameAntalJarn"
        Me.FrameAntalJarn.TabStop = False
        '
        'edtAntalJarn
        '
        Me.edtAntalJarn.BackColor = System.Drawing.SystemColors.Window
        Me.edtAntalJarn.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtAntalJarn, "edtAntalJarn")
        Me.edtAntalJarn.Name = "edtAntalJarn"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Name = "Label4"
        '
        'rbtnSymmetrisk
        '
        resources.ApplyResources(Me.rbtnSymmetrisk, "rbtnSymmetrisk")
        Me.rbtnSymmetrisk.BackColor = System.Drawing.SystemColors.Control
        Me.rbtnSymmetrisk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbtnSymmetrisk.Name = "rbtnSymmetrisk"
        Me.rbtnSymmetrisk.UseVisualStyleBackColor = True
        '
        'btnBacka
        '
        Me.btnBacka.BackColor = System.Drawing.SystemColors.Control
        Me.btnBacka.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.btnBacka, "btnBacka")
        Me.btnBacka.Name = "btnBacka"
        Me.btnBacka.UseVisualStyleBackColor = True
        '
        'edtNexc
        '
        Me.edtNexc.BackColor = System.Drawing.SystemColors.Window
        Me.edtNexc.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtNexc, "edtNexc")
        Me.edtNexc.Name = "edtNexc"
        '
        'edtNsdBrott
        '
        Me.edtNsdBrott.BackColor = System.Drawing.SystemColors.Window
        Me.edtNsdBrott.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtNsdBrott, "edtNsdBrott")
        Me.edtNsdBrott.Name = "edtNsdBrott"
        '
        'edtMsdBrott
        '
        Me.edtMsdBrott.BackColor = System.Drawing.SystemColors.Window
        Me.edtMsdBrott.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.edtMsdBrott, "edtMsdBrott")
        Me.edtMsdBrott.Name = "edtMsdBrott"
        '
        'OKButton
        '
        Me.OKButton.BackColor = System.Drawing.SystemColors.Control
        Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.OKButton.ForeColor = System.Drawing.SystemColors.ControlText
        resources.ApplyResources(Me.OKButton, "OKButton")
        Me.OKButton.Name = "OKButton"
        Me.OKButton.UseVisualStyleBackColor = True
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Name = "Label5"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'dlgSnittKrafter
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.OKButton
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.edtNexc)
        Me.Controls.Add(Me.edtNsdBrott)
        Me.Controls.Add(Me.edtMsdBrott)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnBacka)
        Me.Controls.Add(Me.OKButton)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSnittKrafter"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.FrameAntalJarn.ResumeLayout(False)
        Me.FrameAntalJarn.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
