<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
    Inherits Telerik.WinControls.UI.RadForm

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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnResetUserFields = New Telerik.WinControls.UI.RadButton
        Me.btnUpdateUserFields = New Telerik.WinControls.UI.RadButton
        Me.tbUser3 = New Telerik.WinControls.UI.RadTextBox
        Me.tbUser2 = New Telerik.WinControls.UI.RadTextBox
        Me.tbUser1 = New Telerik.WinControls.UI.RadTextBox
        Me.lbUser3 = New Telerik.WinControls.UI.RadLabel
        Me.lbUser2 = New Telerik.WinControls.UI.RadLabel
        Me.lbUser1 = New Telerik.WinControls.UI.RadLabel
        Me.btnExport = New Telerik.WinControls.UI.RadButton
        Me.btnImport = New Telerik.WinControls.UI.RadButton
        Me.btnChangeDatabase = New Telerik.WinControls.UI.RadButton
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.btnClearAll = New Telerik.WinControls.UI.RadButton
        Me.btnBackUpDatabase = New Telerik.WinControls.UI.RadButton
        Me.fbdBackup = New System.Windows.Forms.FolderBrowserDialog
        Me.RadStatusStrip1 = New Telerik.WinControls.UI.RadStatusStrip
        Me.tsProgressBar = New Telerik.WinControls.UI.RadProgressBarElement
        Me.ssStatus = New Telerik.WinControls.UI.RadLabelElement
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.rb3 = New System.Windows.Forms.RadioButton
        Me.rb2 = New System.Windows.Forms.RadioButton
        Me.rb1 = New System.Windows.Forms.RadioButton
        Me.rb0 = New System.Windows.Forms.RadioButton
        Me.btnMoveDatabase = New Telerik.WinControls.UI.RadButton
        Me.GroupBox1.SuspendLayout()
        CType(Me.btnResetUserFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnUpdateUserFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbUser3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbUser2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbUser1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbUser3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbUser2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbUser1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnChangeDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnClearAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnBackUpDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.btnMoveDatabase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnResetUserFields)
        Me.GroupBox1.Controls.Add(Me.btnUpdateUserFields)
        Me.GroupBox1.Controls.Add(Me.tbUser3)
        Me.GroupBox1.Controls.Add(Me.tbUser2)
        Me.GroupBox1.Controls.Add(Me.tbUser1)
        Me.GroupBox1.Controls.Add(Me.lbUser3)
        Me.GroupBox1.Controls.Add(Me.lbUser2)
        Me.GroupBox1.Controls.Add(Me.lbUser1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(264, 120)
        Me.GroupBox1.TabIndex = 513
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "User Field Names"
        '
        'btnResetUserFields
        '
        Me.btnResetUserFields.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnResetUserFields.Location = New System.Drawing.Point(130, 89)
        Me.btnResetUserFields.Name = "btnResetUserFields"
        Me.btnResetUserFields.Size = New System.Drawing.Size(56, 23)
        Me.btnResetUserFields.TabIndex = 553
        Me.btnResetUserFields.Text = "Reset"
        '
        'btnUpdateUserFields
        '
        Me.btnUpdateUserFields.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateUserFields.Location = New System.Drawing.Point(192, 89)
        Me.btnUpdateUserFields.Name = "btnUpdateUserFields"
        Me.btnUpdateUserFields.Size = New System.Drawing.Size(56, 23)
        Me.btnUpdateUserFields.TabIndex = 552
        Me.btnUpdateUserFields.Text = "Update"
        '
        'tbUser3
        '
        Me.tbUser3.Location = New System.Drawing.Point(58, 60)
        Me.tbUser3.MaxLength = 15
        Me.tbUser3.Name = "tbUser3"
        Me.tbUser3.Size = New System.Drawing.Size(190, 20)
        Me.tbUser3.TabIndex = 544
        Me.tbUser3.TabStop = False
        '
        'tbUser2
        '
        Me.tbUser2.Location = New System.Drawing.Point(58, 40)
        Me.tbUser2.MaxLength = 15
        Me.tbUser2.Name = "tbUser2"
        Me.tbUser2.Size = New System.Drawing.Size(190, 20)
        Me.tbUser2.TabIndex = 543
        Me.tbUser2.TabStop = False
        '
        'tbUser1
        '
        Me.tbUser1.Location = New System.Drawing.Point(58, 20)
        Me.tbUser1.MaxLength = 15
        Me.tbUser1.Name = "tbUser1"
        Me.tbUser1.Size = New System.Drawing.Size(190, 20)
        Me.tbUser1.TabIndex = 542
        Me.tbUser1.TabStop = False
        '
        'lbUser3
        '
        Me.lbUser3.Location = New System.Drawing.Point(6, 62)
        Me.lbUser3.Name = "lbUser3"
        Me.lbUser3.Size = New System.Drawing.Size(39, 17)
        Me.lbUser3.TabIndex = 549
        Me.lbUser3.Text = "User3"
        Me.lbUser3.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'lbUser2
        '
        Me.lbUser2.Location = New System.Drawing.Point(6, 42)
        Me.lbUser2.Name = "lbUser2"
        Me.lbUser2.Size = New System.Drawing.Size(39, 17)
        Me.lbUser2.TabIndex = 548
        Me.lbUser2.Text = "User2"
        Me.lbUser2.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'lbUser1
        '
        Me.lbUser1.Location = New System.Drawing.Point(6, 22)
        Me.lbUser1.Name = "lbUser1"
        Me.lbUser1.Size = New System.Drawing.Size(39, 17)
        Me.lbUser1.TabIndex = 547
        Me.lbUser1.Text = "User1"
        Me.lbUser1.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(293, 29)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(94, 42)
        Me.btnExport.TabIndex = 515
        Me.btnExport.Text = "Export All Contacts"
        Me.btnExport.TextWrap = True
        '
        'btnImport
        '
        Me.btnImport.Location = New System.Drawing.Point(293, 73)
        Me.btnImport.Name = "btnImport"
        Me.btnImport.Size = New System.Drawing.Size(94, 23)
        Me.btnImport.TabIndex = 521
        Me.btnImport.Text = "Import Contacts"
        '
        'btnChangeDatabase
        '
        Me.btnChangeDatabase.ForeColor = System.Drawing.Color.Gray
        Me.btnChangeDatabase.Location = New System.Drawing.Point(5, 29)
        Me.btnChangeDatabase.Name = "btnChangeDatabase"
        Me.btnChangeDatabase.Size = New System.Drawing.Size(94, 42)
        Me.btnChangeDatabase.TabIndex = 516
        Me.btnChangeDatabase.Text = "Select Another Database"
        Me.btnChangeDatabase.TextWrap = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "mdb"
        Me.OpenFileDialog1.Filter = "Contacts database|*.mdb"
        Me.OpenFileDialog1.Title = "Select new contacts database"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "csv"
        Me.SaveFileDialog1.FileName = "ContactExport.csv"
        Me.SaveFileDialog1.Filter = "Comma Seperated Variable|*.csv"
        Me.SaveFileDialog1.Title = "Select file to Export your contacts to"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(92, 78)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(84, 13)
        Me.LinkLabel1.TabIndex = 517
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Database Name"
        '
        'btnClearAll
        '
        Me.btnClearAll.BackColor = System.Drawing.Color.Red
        Me.btnClearAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAll.ForeColor = System.Drawing.Color.White
        Me.btnClearAll.Location = New System.Drawing.Point(414, 29)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(94, 42)
        Me.btnClearAll.TabIndex = 518
        Me.btnClearAll.Text = "Clear All"
        '
        'btnBackUpDatabase
        '
        Me.btnBackUpDatabase.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnBackUpDatabase.Location = New System.Drawing.Point(197, 29)
        Me.btnBackUpDatabase.Name = "btnBackUpDatabase"
        Me.btnBackUpDatabase.Size = New System.Drawing.Size(94, 42)
        Me.btnBackUpDatabase.TabIndex = 519
        Me.btnBackUpDatabase.Text = "Backup Database"
        Me.btnBackUpDatabase.TextWrap = True
        '
        'fbdBackup
        '
        Me.fbdBackup.Description = "Please select destination for your backup"
        '
        'RadStatusStrip1
        '
        Me.RadStatusStrip1.AutoSize = True
        Me.RadStatusStrip1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.tsProgressBar, Me.ssStatus})
        Me.RadStatusStrip1.LayoutStyle = Telerik.WinControls.UI.RadStatusBarLayoutStyle.Stack
        Me.RadStatusStrip1.Location = New System.Drawing.Point(0, 252)
        Me.RadStatusStrip1.Name = "RadStatusStrip1"
        Me.RadStatusStrip1.Size = New System.Drawing.Size(539, 24)
        Me.RadStatusStrip1.SizingGrip = False
        Me.RadStatusStrip1.TabIndex = 590
        Me.RadStatusStrip1.Text = "RadStatusStrip1"
        '
        'tsProgressBar
        '
        Me.tsProgressBar.Name = "tsProgressBar"
        Me.tsProgressBar.SeparatorColor1 = System.Drawing.Color.White
        Me.tsProgressBar.SeparatorColor2 = System.Drawing.Color.White
        Me.tsProgressBar.SeparatorColor3 = System.Drawing.Color.White
        Me.tsProgressBar.SeparatorColor4 = System.Drawing.Color.White
        Me.tsProgressBar.SeparatorGradientAngle = 0
        Me.tsProgressBar.SeparatorGradientPercentage1 = 0.4!
        Me.tsProgressBar.SeparatorGradientPercentage2 = 0.6!
        Me.tsProgressBar.SeparatorNumberOfColors = 2
        Me.RadStatusStrip1.SetSpring(Me.tsProgressBar, False)
        Me.tsProgressBar.StepWidth = 14
        Me.tsProgressBar.SweepAngle = 90
        Me.tsProgressBar.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'ssStatus
        '
        Me.ssStatus.AccessibleDescription = "RadLabelElement1"
        Me.ssStatus.AccessibleName = "RadLabelElement1"
        Me.ssStatus.Name = "ssStatus"
        Me.RadStatusStrip1.SetSpring(Me.ssStatus, False)
        Me.ssStatus.Text = "RadLabelElement1"
        Me.ssStatus.TextWrap = True
        Me.ssStatus.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnMoveDatabase)
        Me.GroupBox2.Controls.Add(Me.btnBackUpDatabase)
        Me.GroupBox2.Controls.Add(Me.btnChangeDatabase)
        Me.GroupBox2.Controls.Add(Me.btnExport)
        Me.GroupBox2.Controls.Add(Me.btnImport)
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.btnClearAll)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 146)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(515, 100)
        Me.GroupBox2.TabIndex = 591
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Database"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rb3)
        Me.GroupBox3.Controls.Add(Me.rb2)
        Me.GroupBox3.Controls.Add(Me.rb1)
        Me.GroupBox3.Controls.Add(Me.rb0)
        Me.GroupBox3.Location = New System.Drawing.Point(282, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(245, 120)
        Me.GroupBox3.TabIndex = 592
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Search Box Order"
        '
        'rb3
        '
        Me.rb3.AutoSize = True
        Me.rb3.Location = New System.Drawing.Point(15, 88)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(215, 19)
        Me.rb3.TabIndex = 3
        Me.rb3.TabStop = True
        Me.rb3.Tag = "3"
        Me.rb3.Text = "Company / First Name / Last Name"
        Me.rb3.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Location = New System.Drawing.Point(15, 66)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(215, 19)
        Me.rb2.TabIndex = 2
        Me.rb2.TabStop = True
        Me.rb2.Tag = "2"
        Me.rb2.Text = "Company / Last Name / First Name"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Location = New System.Drawing.Point(15, 44)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(215, 19)
        Me.rb1.TabIndex = 1
        Me.rb1.TabStop = True
        Me.rb1.Tag = "1"
        Me.rb1.Text = "First Name / Last Name / Company"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'rb0
        '
        Me.rb0.AutoSize = True
        Me.rb0.Location = New System.Drawing.Point(15, 22)
        Me.rb0.Name = "rb0"
        Me.rb0.Size = New System.Drawing.Size(215, 19)
        Me.rb0.TabIndex = 0
        Me.rb0.TabStop = True
        Me.rb0.Tag = "0"
        Me.rb0.Text = "Last Name / First Name / Company"
        Me.rb0.UseVisualStyleBackColor = True
        '
        'btnMoveDatabase
        '
        Me.btnMoveDatabase.ForeColor = System.Drawing.Color.Gray
        Me.btnMoveDatabase.Location = New System.Drawing.Point(101, 29)
        Me.btnMoveDatabase.Name = "btnMoveDatabase"
        Me.btnMoveDatabase.Size = New System.Drawing.Size(94, 42)
        Me.btnMoveDatabase.TabIndex = 520
        Me.btnMoveDatabase.Text = "Move Database"
        Me.btnMoveDatabase.TextWrap = True
        '
        'frmMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 276)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.RadStatusStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMenu"
        Me.RootElement.ApplyShapeToControl = True
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "BraviVik: Menu"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.btnResetUserFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnUpdateUserFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbUser3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbUser2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbUser1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbUser3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbUser2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbUser1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnChangeDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnClearAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnBackUpDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.btnMoveDatabase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbUser3 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents tbUser2 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents tbUser1 As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents lbUser3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lbUser2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lbUser1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents btnUpdateUserFields As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnExport As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnImport As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnChangeDatabase As Telerik.WinControls.UI.RadButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnResetUserFields As Telerik.WinControls.UI.RadButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnClearAll As Telerik.WinControls.UI.RadButton
    Friend WithEvents btnBackUpDatabase As Telerik.WinControls.UI.RadButton
    Friend WithEvents fbdBackup As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents RadStatusStrip1 As Telerik.WinControls.UI.RadStatusStrip
    Friend WithEvents ssStatus As Telerik.WinControls.UI.RadLabelElement
    Friend WithEvents tsProgressBar As Telerik.WinControls.UI.RadProgressBarElement
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb0 As System.Windows.Forms.RadioButton
    Friend WithEvents btnMoveDatabase As Telerik.WinControls.UI.RadButton
End Class
