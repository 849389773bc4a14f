<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgLaster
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgLaster))
        Me.Frame6 = New System.Windows.Forms.GroupBox
        Me.cmbLoadSafetyClass = New System.Windows.Forms.ComboBox
        Me.btnListaNyttigLaster = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.edtVaning = New System.Windows.Forms.TextBox
        Me.listVaningar = New System.Windows.Forms.ListBox
        Me.btnKopiera = New System.Windows.Forms.Button
        Me.btnNy = New System.Windows.Forms.Button
        Me.edtBorttag = New System.Windows.Forms.Button
        Me.btnStang = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkAlpha_n = New System.Windows.Forms.CheckBox
        Me.chkAlpha_a = New System.Windows.Forms.CheckBox
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gridEgenvikt = New clsGridViewEdit
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.gridNyttiglast = New clsGridViewEdit
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Frame6.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridEgenvikt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridNyttiglast, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame6
        '
        Me.Frame6.BackColor = System.Drawing.SystemColors.Control
        Me.Frame6.Controls.Add(Me.cmbLoadSafetyClass)
        Me.Frame6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame6.Location = New System.Drawing.Point(162, 8)
        Me.Frame6.Name = "Frame6"
        Me.Frame6.Size = New System.Drawing.Size(203, 50)
        Me.Frame6.TabIndex = 6
        Me.Frame6.TabStop = False
        Me.Frame6.Text = "Säkerhetsklass"
        '
        'cmbLoadSafetyClass
        '
        Me.cmbLoadSafetyClass.BackColor = System.Drawing.SystemColors.Window
        Me.cmbLoadSafetyClass.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbLoadSafetyClass.Location = New System.Drawing.Point(8, 16)
        Me.cmbLoadSafetyClass.Name = "cmbLoadSafetyClass"
        Me.cmbLoadSafetyClass.Size = New System.Drawing.Size(187, 21)
        Me.cmbLoadSafetyClass.TabIndex = 6
        Me.cmbLoadSafetyClass.Text = "Combo1"
        '
        'btnListaNyttigLaster
        '
        Me.btnListaNyttigLaster.BackColor = System.Drawing.SystemColors.Control
        Me.btnListaNyttigLaster.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnListaNyttigLaster.Location = New System.Drawing.Point(243, 225)
        Me.btnListaNyttigLaster.Name = "btnListaNyttigLaster"
        Me.btnListaNyttigLaster.Size = New System.Drawing.Size(25, 17)
        Me.btnListaNyttigLaster.TabIndex = 8
        Me.btnListaNyttigLaster.Text = ">>"
        Me.btnListaNyttigLaster.UseVisualStyleBackColor = True
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.edtVaning)
        Me.Frame1.Controls.Add(Me.listVaningar)
        Me.Frame1.Controls.Add(Me.btnKopiera)
        Me.Frame1.Controls.Add(Me.btnNy)
        Me.Frame1.Controls.Add(Me.edtBorttag)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(0, 8)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Size = New System.Drawing.Size(155, 373)
        Me.Frame1.TabIndex = 1
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Våningsplan"
        '
        'edtVaning
        '
        Me.edtVaning.BackColor = System.Drawing.SystemColors.Window
        Me.edtVaning.ForeColor = System.Drawing.SystemColors.WindowText
        Me.edtVaning.Location = New System.Drawing.Point(8, 16)
        Me.edtVaning.Name = "edtVaning"
        Me.edtVaning.Size = New System.Drawing.Size(139, 20)
        Me.edtVaning.TabIndex = 1
        Me.edtVaning.Text = "Text1"
        '
        'listVaningar
        '
        Me.listVaningar.BackColor = System.Drawing.SystemColors.Window
        Me.listVaningar.ForeColor = System.Drawing.SystemColors.WindowText
        Me.listVaningar.Location = New System.Drawing.Point(8, 40)
        Me.listVaningar.Name = "listVaningar"
        Me.listVaningar.Size = New System.Drawing.Size(139, 251)
        Me.listVaningar.TabIndex = 2
        '
        'btnKopiera
        '
        Me.btnKopiera.BackColor = System.Drawing.SystemColors.Control
        Me.btnKopiera.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnKopiera.Location = New System.Drawing.Point(81, 307)
        Me.btnKopiera.Name = "btnKopiera"
        Me.btnKopiera.Size = New System.Drawing.Size(66, 25)
        Me.btnKopiera.TabIndex = 4
        Me.btnKopiera.Text = "&Kopiera"
        Me.btnKopiera.UseVisualStyleBackColor = True
        '
        'btnNy
        '
        Me.btnNy.BackColor = System.Drawing.SystemColors.Control
        Me.btnNy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnNy.Location = New System.Drawing.Point(8, 307)
        Me.btnNy.Name = "btnNy"
        Me.btnNy.Size = New System.Drawing.Size(66, 25)
        Me.btnNy.TabIndex = 3
        Me.btnNy.Text = "&Ny"
        Me.btnNy.UseVisualStyleBackColor = True
        '
        'edtBorttag
        '
        Me.edtBorttag.BackColor = System.Drawing.SystemColors.Control
        Me.edtBorttag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.edtBorttag.Location = New System.Drawing.Point(8, 340)
        Me.edtBorttag.Name = "edtBorttag"
        Me.edtBorttag.Size = New System.Drawing.Size(66, 25)
        Me.edtBorttag.TabIndex = 5
        Me.edtBorttag.Text = "&Ta bort"
        Me.edtBorttag.UseVisualStyleBackColor = True
        '
        'btnStang
        '
        Me.btnStang.BackColor = System.Drawing.SystemColors.Control
        Me.btnStang.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnStang.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnStang.Location = New System.Drawing.Point(461, 388)
        Me.btnStang.Name = "btnStang"
        Me.btnStang.Size = New System.Drawing.Size(82, 25)
        Me.btnStang.TabIndex = 0
        Me.btnStang.Text = "&Stäng"
        Me.btnStang.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(162, 227)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 17)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Nyttiga laster"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(162, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(106, 17)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "Egenvikter"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.chkAlpha_n)
        Me.GroupBox1.Controls.Add(Me.chkAlpha_a)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(371, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(175, 50)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Använd i lastnedräkningen"
        '
        'chkAlpha_n
        '
        Me.chkAlpha_n.AutoSize = True
        Me.chkAlpha_n.Location = New System.Drawing.Point(102, 20)
        Me.chkAlpha_n.Name = "chkAlpha_n"
        Me.chkAlpha_n.Size = New System.Drawing.Size(39, 17)
        Me.chkAlpha_n.TabIndex = 17
        Me.chkAlpha_n.Text = "αn"
        Me.chkAlpha_n.UseVisualStyleBackColor = True
        '
        'chkAlpha_a
        '
        Me.chkAlpha_a.AutoSize = True
        Me.chkAlpha_a.Location = New System.Drawing.Point(24, 20)
        Me.chkAlpha_a.Name = "chkAlpha_a"
        Me.chkAlpha_a.Size = New System.Drawing.Size(39, 17)
        Me.chkAlpha_a.TabIndex = 16
        Me.chkAlpha_a.Text = "αa"
        Me.chkAlpha_a.UseVisualStyleBackColor = True
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'gridEgenvikt
        '
        Me.gridEgenvikt.AllowUserToResizeColumns = False
        Me.gridEgenvikt.AllowUserToResizeRows = False
        Me.gridEgenvikt.Bool = False
        Me.gridEgenvikt.ColAlign = System.Windows.Forms.DataGridViewContentAlignment.NotSet
        Me.gridEgenvikt.ColLabel = "DataGridViewTextBoxColumn1"
        Me.gridEgenvikt.ColumnHeadersHeight = 25
        Me.gridEgenvikt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridEgenvikt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18})
        Me.gridEgenvikt.ColWidth = 100
        Me.gridEgenvikt.CornerLabel = Nothing
        Me.gridEgenvikt.CornerToolTip = ""
        Me.gridEgenvikt.CurrentCol = 0
        Me.gridEgenvikt.CurrentRow = 0
        Me.gridEgenvikt.Location = New System.Drawing.Point(162, 73)
        Me.gridEgenvikt.Name = "gridEgenvikt"
        Me.gridEgenvikt.Num = 0.0!
        Me.gridEgenvikt.NumberOfCols = 2
        Me.gridEgenvikt.NumberOfRows = 2
        Me.gridEgenvikt.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridEgenvikt.RowHeight = 22
        Me.gridEgenvikt.RowLabel = Nothing
        Me.gridEgenvikt.RowLabelWidth = 41
        Me.gridEgenvikt.Size = New System.Drawing.Size(381, 147)
        Me.gridEgenvikt.TabIndex = 7
        Me.gridEgenvikt.ToolTip = ""
        Me.gridEgenvikt.Txt = Nothing
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'gridNyttiglast
        '
        Me.gridNyttiglast.AllowUserToResizeColumns = False
        Me.gridNyttiglast.AllowUserToResizeRows = False
        Me.gridNyttiglast.Bool = False
        Me.gridNyttiglast.ColAlign = System.Windows.Forms.DataGridViewContentAlignment.NotSet
        Me.gridNyttiglast.ColLabel = "DataGridViewTextBoxColumn3"
        Me.gridNyttiglast.ColumnHeadersHeight = 25
        Me.gridNyttiglast.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.gridNyttiglast.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20})
        Me.gridNyttiglast.ColWidth = 100
        Me.gridNyttiglast.CornerLabel = Nothing
        Me.gridNyttiglast.CornerToolTip = ""
        Me.gridNyttiglast.CurrentCol = 0
        Me.gridNyttiglast.CurrentRow = 0
        Me.gridNyttiglast.Location = New System.Drawing.Point(162, 243)
        Me.gridNyttiglast.Name = "gridNyttiglast"
        Me.gridNyttiglast.Num = 0.0!
        Me.gridNyttiglast.NumberOfCols = 2
        Me.gridNyttiglast.NumberOfRows = 2
        Me.gridNyttiglast.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.gridNyttiglast.RowHeight = 22
        Me.gridNyttiglast.RowLabel = Nothing
        Me.gridNyttiglast.RowLabelWidth = 41
        Me.gridNyttiglast.Size = New System.Drawing.Size(381, 139)
        Me.gridNyttiglast.TabIndex = 9
        Me.gridNyttiglast.ToolTip = ""
        Me.gridNyttiglast.Txt = Nothing
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'dlgLaster
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.btnStang
        Me.ClientSize = New System.Drawing.Size(640, 419)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Frame6)
        Me.Controls.Add(Me.btnListaNyttigLaster)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.btnStang)
        Me.Controls.Add(Me.gridEgenvikt)
        Me.Controls.Add(Me.gridNyttiglast)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "dlgLaster"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Laster"
        Me.Frame6.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.Frame1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.gridEgenvikt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridNyttiglast, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Frame6 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbLoadSafetyClass As System.Windows.Forms.ComboBox
    Friend WithEvents btnListaNyttigLaster As System.Windows.Forms.Button
    Friend WithEvents Frame1 As System.Windows.Forms.GroupBox
    Friend WithEvents edtVaning As System.Windows.Forms.TextBox
    Friend WithEvents listVaningar As System.Windows.Forms.ListBox
    Friend WithEvents btnKopiera As System.Windows.Forms.Button
    Friend WithEvents btnNy As System.Windows.Forms.Button
    Friend WithEvents edtBorttag As System.Windows.Forms.Button
    Friend WithEvents btnStang As System.Windows.Forms.Button
    Friend WithEvents gridEgenvikt As clsGridViewEdit
    Friend WithEvents gridNyttiglast As clsGridViewEdit
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAlpha_n As System.Windows.Forms.CheckBox
    Friend WithEvents chkAlpha_a As System.Windows.Forms.CheckBox
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
