<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgLicens
    Inherits System.Windows.Forms.Form

    'Formuläret överskrider Dispose för att rensa upp komponentlistan.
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

    'Krävs av Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'OBS: Följande procedur krävs av Windows Form Designer
    'Det går att ändra med hjälp av Windows Form Designer.  
    'Ändra inte med hjälp av kodredigeraren.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgLicens))
        Me.text_LicenseExpirationDate = New System.Windows.Forms.TextBox()
        Me.btnDownloadLicense = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.text_Company = New System.Windows.Forms.TextBox()
        Me.text_Address = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.text_ZipCode = New System.Windows.Forms.TextBox()
        Me.text_CustomerNo = New System.Windows.Forms.TextBox()
        Me.LicensStatus = New System.Windows.Forms.Label()
        Me.text_LicenseDownloadStatus = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.text_City = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'text_LicenseExpirationDate
        '
        resources.ApplyResources(Me.text_LicenseExpirationDate, "text_LicenseExpirationDate")
        Me.text_LicenseExpirationDate.Name = "text_LicenseExpirationDate"
        Me.text_LicenseExpirationDate.ReadOnly = True
        '
        'btnDownloadLicense
        '
        resources.ApplyResources(Me.btnDownloadLicense, "btnDownloadLicense")
        Me.btnDownloadLicense.Name = "btnDownloadLicense"
        Me.btnDownloadLicense.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'text_Company
        '
        resources.ApplyResources(Me.text_Company, "text_Company")
        Me.text_Company.Name = "text_Company"
        '
        'text_Address
        '
        resources.ApplyResources(Me.text_Address, "text_Address")
        Me.text_Address.Name = "text_Address"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'text_ZipCode
        '
        resources.ApplyResources(Me.text_ZipCode, "text_ZipCode")
        Me.text_ZipCode.Name = "text_ZipCode"
        '
        'text_CustomerNo
        '
        resources.ApplyResources(Me.text_CustomerNo, "text_CustomerNo")
        Me.text_CustomerNo.Name = "text_CustomerNo"
        '
        'LicensStatus
        '
        resources.ApplyResources(Me.LicensStatus, "LicensStatus")
        Me.LicensStatus.Name = "LicensStatus"
        '
        'text_LicenseDownloadStatus
        '
        resources.ApplyResources(Me.text_LicenseDownloadStatus, "text_LicenseDownloadStatus")
        Me.text_LicenseDownloadStatus.Name = "text_LicenseDownloadStatus"
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.text_LicenseExpirationDate)
        Me.GroupBox1.Controls.Add(Me.text_LicenseDownloadStatus)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.LicensStatus)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.text_CustomerNo)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.text_City)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Controls.Add(Me.text_ZipCode)
        Me.GroupBox3.Controls.Add(Me.text_Company)
        Me.GroupBox3.Controls.Add(Me.text_Address)
        Me.GroupBox3.Controls.Add(Me.Label3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'text_City
        '
        resources.ApplyResources(Me.text_City, "text_City")
        Me.text_City.Name = "text_City"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'dlgLicens
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.btnDownloadLicense)
        Me.Controls.Add(Me.GroupBox1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgLicens"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents text_LicenseExpirationDate As TextBox
    Friend WithEvents btnDownloadLicense As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents text_Company As TextBox
    Friend WithEvents text_Address As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents text_ZipCode As TextBox
    Friend WithEvents text_CustomerNo As TextBox
    Friend WithEvents LicensStatus As Label
    Friend WithEvents text_LicenseDownloadStatus As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btnClose As Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents Label5 As Label
    Friend WithEvents text_City As TextBox
    Friend WithEvents Label2 As Label
End Class
