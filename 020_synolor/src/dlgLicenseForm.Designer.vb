<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgLicenseForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgLicenseForm))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.text_City = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.text_ZipCode = New System.Windows.Forms.TextBox()
        Me.text_Company = New System.Windows.Forms.TextBox()
        Me.text_Address = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.text_CustomerNo = New System.Windows.Forms.TextBox()
        Me.btnDownloadLicense = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.listApplications = New System.Windows.Forms.ListBox()
        Me.text_LicenseExpirationDate = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.lblExpirationDate = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.text_City)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.text_ZipCode)
        Me.GroupBox3.Controls.Add(Me.text_Company)
        Me.GroupBox3.Controls.Add(Me.text_Address)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 255)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(316, 121)
        Me.GroupBox3.TabIndex = 28
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Företagsuppgifter"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(11, 91)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Ort"
        '
        'text_City
        '
        Me.text_City.Location = New System.Drawing.Point(167, 87)
        Me.text_City.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.text_City.Name = "text_City"
        Me.text_City.Size = New System.Drawing.Size(115, 22)
        Me.text_City.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(11, 27)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Företag"
        '
        'text_ZipCode
        '
        Me.text_ZipCode.Location = New System.Drawing.Point(92, 87)
        Me.text_ZipCode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.text_ZipCode.Name = "text_ZipCode"
        Me.text_ZipCode.Size = New System.Drawing.Size(65, 22)
        Me.text_ZipCode.TabIndex = 8
        '
        'text_Company
        '
        Me.text_Company.Location = New System.Drawing.Point(92, 23)
        Me.text_Company.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.text_Company.Name = "text_Company"
        Me.text_Company.Size = New System.Drawing.Size(189, 22)
        Me.text_Company.TabIndex = 4
        '
        'text_Address
        '
        Me.text_Address.Location = New System.Drawing.Point(92, 55)
        Me.text_Address.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.text_Address.Name = "text_Address"
        Me.text_Address.Size = New System.Drawing.Size(189, 22)
        Me.text_Address.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(11, 59)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Adress"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnClose.Location = New System.Drawing.Point(220, 389)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(112, 30)
        Me.btnClose.TabIndex = 24
        Me.btnClose.Text = "Stäng"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.text_CustomerNo)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 14)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(129, 69)
        Me.GroupBox2.TabIndex = 27
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Kundnummer"
        '
        'text_CustomerNo
        '
        Me.text_CustomerNo.Location = New System.Drawing.Point(12, 23)
        Me.text_CustomerNo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.text_CustomerNo.Name = "text_CustomerNo"
        Me.text_CustomerNo.Size = New System.Drawing.Size(103, 22)
        Me.text_CustomerNo.TabIndex = 15
        '
        'btnDownloadLicense
        '
        Me.btnDownloadLicense.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btnDownloadLicense.Location = New System.Drawing.Point(100, 389)
        Me.btnDownloadLicense.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btnDownloadLicense.Name = "btnDownloadLicense"
        Me.btnDownloadLicense.Size = New System.Drawing.Size(112, 30)
        Me.btnDownloadLicense.TabIndex = 25
        Me.btnDownloadLicense.Text = "Uppdatera"
        Me.btnDownloadLicense.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.listApplications)
        Me.GroupBox1.Controls.Add(Me.text_LicenseExpirationDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 81)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(316, 166)
        Me.GroupBox1.TabIndex = 26
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Licens"
        '
        'listApplications
        '
        Me.listApplications.FormattingEnabled = True
        Me.listApplications.ItemHeight = 16
        Me.listApplications.Location = New System.Drawing.Point(96, 58)
        Me.listApplications.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.listApplications.Name = "listApplications"
        Me.listApplications.Size = New System.Drawing.Size(165, 100)
        Me.listApplications.TabIndex = 20
        '
        'text_LicenseExpirationDate
        '
        Me.text_LicenseExpirationDate.Location = New System.Drawing.Point(92, 23)
        Me.text_LicenseExpirationDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.text_LicenseExpirationDate.Name = "text_LicenseExpirationDate"
        Me.text_LicenseExpirationDate.ReadOnly = True
        Me.text_LicenseExpirationDate.Size = New System.Drawing.Size(169, 22)
        Me.text_LicenseExpirationDate.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(8, 27)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Tom datum"
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblStatus.Location = New System.Drawing.Point(7, 26)
        Me.lblStatus.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(69, 17)
        Me.lblStatus.TabIndex = 11
        Me.lblStatus.Text = "Computer"
        '
        'lblExpirationDate
        '
        Me.lblExpirationDate.AutoSize = True
        Me.lblExpirationDate.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblExpirationDate.Location = New System.Drawing.Point(7, 26)
        Me.lblExpirationDate.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblExpirationDate.Name = "lblExpirationDate"
        Me.lblExpirationDate.Size = New System.Drawing.Size(49, 17)
        Me.lblExpirationDate.TabIndex = 16
        Me.lblExpirationDate.Text = "Datum"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.lblStatus)
        Me.GroupBox4.Location = New System.Drawing.Point(152, 14)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(80, 69)
        Me.GroupBox4.TabIndex = 29
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Status"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.lblExpirationDate)
        Me.GroupBox5.Location = New System.Drawing.Point(235, 14)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(97, 69)
        Me.GroupBox5.TabIndex = 30
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "tom datum"
        '
        'dlgLicenseForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(346, 432)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnDownloadLicense)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgLicenseForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Licens hantering"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents text_City As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents text_ZipCode As System.Windows.Forms.TextBox
    Friend WithEvents text_Company As System.Windows.Forms.TextBox
    Friend WithEvents text_Address As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents text_CustomerNo As System.Windows.Forms.TextBox
    Friend WithEvents btnDownloadLicense As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents text_LicenseExpirationDate As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents listApplications As System.Windows.Forms.ListBox
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblExpirationDate As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
End Class
