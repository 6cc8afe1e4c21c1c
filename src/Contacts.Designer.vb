Partial Class Contacts
    Inherits Telerik.WinControls.UI.RadForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Contacts))
        Me.txtSearch = New Telerik.WinControls.UI.RadTextBox()
        Me.Label5 = New Telerik.WinControls.UI.RadLabel()
        Me.tmrSearch = New System.Windows.Forms.Timer(Me.components)
        Me.lvContacts = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvNotes = New System.Windows.Forms.ListView()
        Me.ColumnHeader9 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader12 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.btnAddNote = New Telerik.WinControls.UI.RadButton()
        Me.llRalroliaMe = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New Telerik.WinControls.UI.RadLabel()
        Me.Label2 = New Telerik.WinControls.UI.RadLabel()
        Me.Label3 = New Telerik.WinControls.UI.RadLabel()
        Me.Label4 = New Telerik.WinControls.UI.RadLabel()
        Me.Label6 = New Telerik.WinControls.UI.RadLabel()
        Me.Label7 = New Telerik.WinControls.UI.RadLabel()
        Me.Label8 = New Telerik.WinControls.UI.RadLabel()
        Me.Label9 = New Telerik.WinControls.UI.RadLabel()
        Me.Label10 = New Telerik.WinControls.UI.RadLabel()
        Me.Label12 = New Telerik.WinControls.UI.RadLabel()
        Me.Label13 = New Telerik.WinControls.UI.RadLabel()
        Me.Label15 = New Telerik.WinControls.UI.RadLabel()
        Me.Label17 = New Telerik.WinControls.UI.RadLabel()
        Me.lbUser1 = New Telerik.WinControls.UI.RadLabel()
        Me.lbUser2 = New Telerik.WinControls.UI.RadLabel()
        Me.lbUser3 = New Telerik.WinControls.UI.RadLabel()
        Me.tbFirstName = New Telerik.WinControls.UI.RadTextBox()
        Me.tbLastName = New Telerik.WinControls.UI.RadTextBox()
        Me.tbCompany = New Telerik.WinControls.UI.RadTextBox()
        Me.tbJobTitle = New Telerik.WinControls.UI.RadTextBox()
        Me.tb1stBusinessEmail = New Telerik.WinControls.UI.RadTextBox()
        Me.tbHomeEmail = New Telerik.WinControls.UI.RadTextBox()
        Me.tbBusinessAddress = New Telerik.WinControls.UI.RadTextBox()
        Me.Label23 = New Telerik.WinControls.UI.RadLabel()
        Me.tbBusinessPostcode = New Telerik.WinControls.UI.RadTextBox()
        Me.tbWebPage = New Telerik.WinControls.UI.RadTextBox()
        Me.tb1stBusinessTel = New Telerik.WinControls.UI.RadTextBox()
        Me.tbHomeTel = New Telerik.WinControls.UI.RadTextBox()
        Me.tbMobileTel = New Telerik.WinControls.UI.RadTextBox()
        Me.tbFaxNo = New Telerik.WinControls.UI.RadTextBox()
        Me.tbNotes = New Telerik.WinControls.UI.RadTextBox()
        Me.tbUser3 = New Telerik.WinControls.UI.RadTextBox()
        Me.tbUser2 = New Telerik.WinControls.UI.RadTextBox()
        Me.tbUser1 = New Telerik.WinControls.UI.RadTextBox()
        Me.btnAdd = New Telerik.WinControls.UI.RadButton()
        Me.btnUpdate = New Telerik.WinControls.UI.RadButton()
        Me.btnDelete = New Telerik.WinControls.UI.RadButton()
        Me.btnMenu = New Telerik.WinControls.UI.RadButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.lvDocuments = New System.Windows.Forms.ListView()
        Me.DocumentContextMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnView = New Telerik.WinControls.UI.RadButton()
        Me.btnFileAdd = New Telerik.WinControls.UI.RadButton()
        Me.btnFileDel = New Telerik.WinControls.UI.RadButton()
        Me.SmallImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.LargeImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label22 = New Telerik.WinControls.UI.RadLabel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pbMail3 = New System.Windows.Forms.PictureBox()
        Me.pbWeb = New System.Windows.Forms.PictureBox()
        Me.pbMail1 = New System.Windows.Forms.PictureBox()
        Me.RadStatusStrip1 = New Telerik.WinControls.UI.RadStatusStrip()
        Me.ssStatus = New Telerik.WinControls.UI.RadLabelElement()
        Me.llPostcode = New System.Windows.Forms.LinkLabel()
        Me.tmrUpdateStartup = New System.Windows.Forms.Timer(Me.components)
        CType(Me.txtSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnAddNote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbUser1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbUser2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbUser3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbFirstName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbLastName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbCompany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbJobTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tb1stBusinessEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbHomeEmail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbBusinessAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbBusinessPostcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbWebPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tb1stBusinessTel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbHomeTel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbMobileTel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbFaxNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbUser3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbUser2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbUser1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DocumentContextMenuStrip.SuspendLayout()
        CType(Me.btnView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnFileAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnFileDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMail3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbWeb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbMail1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Location = New System.Drawing.Point(693, 5)
        Me.txtSearch.MaxLength = 50
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(110, 20)
        Me.txtSearch.TabIndex = 22
        Me.txtSearch.TabStop = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(647, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 17)
        Me.Label5.TabIndex = 513
        Me.Label5.Text = "Search"
        '
        'tmrSearch
        '
        Me.tmrSearch.Interval = 750
        '
        'lvContacts
        '
        Me.lvContacts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvContacts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lvContacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvContacts.FullRowSelect = True
        Me.lvContacts.GridLines = True
        Me.lvContacts.HideSelection = False
        Me.lvContacts.Location = New System.Drawing.Point(649, 30)
        Me.lvContacts.MultiSelect = False
        Me.lvContacts.Name = "lvContacts"
        Me.lvContacts.Size = New System.Drawing.Size(367, 333)
        Me.lvContacts.TabIndex = 515
        Me.lvContacts.UseCompatibleStateImageBehavior = False
        Me.lvContacts.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Last Name"
        Me.ColumnHeader1.Width = 100
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "First Name"
        Me.ColumnHeader2.Width = 100
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Company"
        Me.ColumnHeader3.Width = 112
        '
        'lvNotes
        '
        Me.lvNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvNotes.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader9, Me.ColumnHeader12})
        Me.lvNotes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvNotes.FullRowSelect = True
        Me.lvNotes.Location = New System.Drawing.Point(2, 375)
        Me.lvNotes.Name = "lvNotes"
        Me.lvNotes.Size = New System.Drawing.Size(641, 85)
        Me.lvNotes.TabIndex = 516
        Me.lvNotes.UseCompatibleStateImageBehavior = False
        Me.lvNotes.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Date"
        Me.ColumnHeader9.Width = 90
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Detail"
        Me.ColumnHeader12.Width = 703
        '
        'btnAddNote
        '
        Me.btnAddNote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAddNote.ForeColor = System.Drawing.Color.Black
        Me.btnAddNote.Location = New System.Drawing.Point(542, 463)
        Me.btnAddNote.Name = "btnAddNote"
        Me.btnAddNote.Size = New System.Drawing.Size(101, 23)
        Me.btnAddNote.TabIndex = 517
        Me.btnAddNote.Text = "Add Note"
        '
        'llRalroliaMe
        '
        Me.llRalroliaMe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.llRalroliaMe.AutoSize = True
        Me.llRalroliaMe.Location = New System.Drawing.Point(3, 474)
        Me.llRalroliaMe.Name = "llRalroliaMe"
        Me.llRalroliaMe.Size = New System.Drawing.Size(116, 15)
        Me.llRalroliaMe.TabIndex = 518
        Me.llRalroliaMe.TabStop = True
        Me.llRalroliaMe.Text = "About BraviVik"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(66, 111)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 17)
        Me.Label1.TabIndex = 519
        Me.Label1.Text = "First Name"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(67, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(66, 17)
        Me.Label2.TabIndex = 520
        Me.Label2.Text = "Last Name"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(74, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 17)
        Me.Label3.TabIndex = 521
        Me.Label3.Text = "Company"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(80, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 17)
        Me.Label4.TabIndex = 522
        Me.Label4.Text = "Job Title"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(69, 231)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 17)
        Me.Label6.TabIndex = 524
        Me.Label6.Text = "Web Page"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(73, 271)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 17)
        Me.Label7.TabIndex = 526
        Me.Label7.Text = "Home Tel"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(69, 291)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 17)
        Me.Label8.TabIndex = 527
        Me.Label8.Text = "Mobile Tel"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(87, 311)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 17)
        Me.Label9.TabIndex = 528
        Me.Label9.Text = "Fax No"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(392, 111)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 17)
        Me.Label10.TabIndex = 529
        Me.Label10.Text = "Address"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(404, 211)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 17)
        Me.Label12.TabIndex = 531
        Me.Label12.Text = "Notes"
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(77, 251)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 17)
        Me.Label13.TabIndex = 532
        Me.Label13.Text = "Work Tel"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(63, 191)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(70, 17)
        Me.Label15.TabIndex = 534
        Me.Label15.Text = "Work Email"
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(43, 211)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(90, 17)
        Me.Label17.TabIndex = 536
        Me.Label17.Text = "Personal Email"
        '
        'lbUser1
        '
        Me.lbUser1.AutoSize = False
        Me.lbUser1.Location = New System.Drawing.Point(24, 331)
        Me.lbUser1.Name = "lbUser1"
        Me.lbUser1.Size = New System.Drawing.Size(109, 17)
        Me.lbUser1.TabIndex = 537
        Me.lbUser1.Text = "User1"
        Me.lbUser1.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'lbUser2
        '
        Me.lbUser2.AutoSize = False
        Me.lbUser2.Location = New System.Drawing.Point(24, 351)
        Me.lbUser2.Name = "lbUser2"
        Me.lbUser2.Size = New System.Drawing.Size(109, 17)
        Me.lbUser2.TabIndex = 538
        Me.lbUser2.Text = "User2"
        Me.lbUser2.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'lbUser3
        '
        Me.lbUser3.AutoSize = False
        Me.lbUser3.Location = New System.Drawing.Point(334, 311)
        Me.lbUser3.Name = "lbUser3"
        Me.lbUser3.Size = New System.Drawing.Size(109, 17)
        Me.lbUser3.TabIndex = 539
        Me.lbUser3.Text = "User3"
        Me.lbUser3.TextAlignment = System.Drawing.ContentAlignment.TopRight
        '
        'tbFirstName
        '
        Me.tbFirstName.Location = New System.Drawing.Point(132, 109)
        Me.tbFirstName.MaxLength = 50
        Me.tbFirstName.Name = "tbFirstName"
        Me.tbFirstName.Size = New System.Drawing.Size(190, 20)
        Me.tbFirstName.TabIndex = 0
        Me.tbFirstName.TabStop = False
        '
        'tbLastName
        '
        Me.tbLastName.Location = New System.Drawing.Point(132, 129)
        Me.tbLastName.MaxLength = 50
        Me.tbLastName.Name = "tbLastName"
        Me.tbLastName.Size = New System.Drawing.Size(190, 20)
        Me.tbLastName.TabIndex = 1
        Me.tbLastName.TabStop = False
        '
        'tbCompany
        '
        Me.tbCompany.Location = New System.Drawing.Point(132, 149)
        Me.tbCompany.MaxLength = 50
        Me.tbCompany.Name = "tbCompany"
        Me.tbCompany.Size = New System.Drawing.Size(190, 20)
        Me.tbCompany.TabIndex = 2
        Me.tbCompany.TabStop = False
        '
        'tbJobTitle
        '
        Me.tbJobTitle.Location = New System.Drawing.Point(132, 169)
        Me.tbJobTitle.MaxLength = 50
        Me.tbJobTitle.Name = "tbJobTitle"
        Me.tbJobTitle.Size = New System.Drawing.Size(190, 20)
        Me.tbJobTitle.TabIndex = 3
        Me.tbJobTitle.TabStop = False
        '
        'tb1stBusinessEmail
        '
        Me.tb1stBusinessEmail.Location = New System.Drawing.Point(132, 189)
        Me.tb1stBusinessEmail.MaxLength = 50
        Me.tb1stBusinessEmail.Name = "tb1stBusinessEmail"
        Me.tb1stBusinessEmail.Size = New System.Drawing.Size(190, 20)
        Me.tb1stBusinessEmail.TabIndex = 4
        Me.tb1stBusinessEmail.TabStop = False
        '
        'tbHomeEmail
        '
        Me.tbHomeEmail.Location = New System.Drawing.Point(132, 209)
        Me.tbHomeEmail.MaxLength = 50
        Me.tbHomeEmail.Name = "tbHomeEmail"
        Me.tbHomeEmail.Size = New System.Drawing.Size(190, 20)
        Me.tbHomeEmail.TabIndex = 5
        Me.tbHomeEmail.TabStop = False
        '
        'tbBusinessAddress
        '
        Me.tbBusinessAddress.AcceptsReturn = True
        Me.tbBusinessAddress.Location = New System.Drawing.Point(442, 109)
        Me.tbBusinessAddress.MaxLength = 255
        Me.tbBusinessAddress.Multiline = True
        Me.tbBusinessAddress.Name = "tbBusinessAddress"
        Me.tbBusinessAddress.RootElement.StretchVertically = True
        Me.tbBusinessAddress.Size = New System.Drawing.Size(190, 80)
        Me.tbBusinessAddress.TabIndex = 13
        Me.tbBusinessAddress.TabStop = False
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(385, 191)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 17)
        Me.Label23.TabIndex = 550
        Me.Label23.Text = "Postcode"
        '
        'tbBusinessPostcode
        '
        Me.tbBusinessPostcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.tbBusinessPostcode.Location = New System.Drawing.Point(442, 189)
        Me.tbBusinessPostcode.MaxLength = 8
        Me.tbBusinessPostcode.Name = "tbBusinessPostcode"
        Me.tbBusinessPostcode.Size = New System.Drawing.Size(86, 20)
        Me.tbBusinessPostcode.TabIndex = 14
        Me.tbBusinessPostcode.TabStop = False
        '
        'tbWebPage
        '
        Me.tbWebPage.Location = New System.Drawing.Point(132, 229)
        Me.tbWebPage.MaxLength = 50
        Me.tbWebPage.Name = "tbWebPage"
        Me.tbWebPage.Size = New System.Drawing.Size(190, 20)
        Me.tbWebPage.TabIndex = 6
        Me.tbWebPage.TabStop = False
        '
        'tb1stBusinessTel
        '
        Me.tb1stBusinessTel.Location = New System.Drawing.Point(132, 249)
        Me.tb1stBusinessTel.MaxLength = 20
        Me.tb1stBusinessTel.Name = "tb1stBusinessTel"
        Me.tb1stBusinessTel.Size = New System.Drawing.Size(190, 20)
        Me.tb1stBusinessTel.TabIndex = 7
        Me.tb1stBusinessTel.TabStop = False
        '
        'tbHomeTel
        '
        Me.tbHomeTel.Location = New System.Drawing.Point(132, 269)
        Me.tbHomeTel.MaxLength = 15
        Me.tbHomeTel.Name = "tbHomeTel"
        Me.tbHomeTel.Size = New System.Drawing.Size(190, 20)
        Me.tbHomeTel.TabIndex = 8
        Me.tbHomeTel.TabStop = False
        '
        'tbMobileTel
        '
        Me.tbMobileTel.Location = New System.Drawing.Point(132, 289)
        Me.tbMobileTel.MaxLength = 20
        Me.tbMobileTel.Name = "tbMobileTel"
        Me.tbMobileTel.Size = New System.Drawing.Size(190, 20)
        Me.tbMobileTel.TabIndex = 9
        Me.tbMobileTel.TabStop = False
        '
        'tbFaxNo
        '
        Me.tbFaxNo.Location = New System.Drawing.Point(132, 309)
        Me.tbFaxNo.MaxLength = 20
        Me.tbFaxNo.Name = "tbFaxNo"
        Me.tbFaxNo.Size = New System.Drawing.Size(190, 20)
        Me.tbFaxNo.TabIndex = 10
        Me.tbFaxNo.TabStop = False
        '
        'tbNotes
        '
        Me.tbNotes.AcceptsReturn = True
        Me.tbNotes.Location = New System.Drawing.Point(442, 209)
        Me.tbNotes.MaxLength = 255
        Me.tbNotes.Multiline = True
        Me.tbNotes.Name = "tbNotes"
        Me.tbNotes.RootElement.StretchVertically = True
        Me.tbNotes.Size = New System.Drawing.Size(190, 100)
        Me.tbNotes.TabIndex = 15
        Me.tbNotes.TabStop = False
        '
        'tbUser3
        '
        Me.tbUser3.AcceptsReturn = True
        Me.tbUser3.Location = New System.Drawing.Point(442, 309)
        Me.tbUser3.MaxLength = 255
        Me.tbUser3.Multiline = True
        Me.tbUser3.Name = "tbUser3"
        Me.tbUser3.RootElement.StretchVertically = True
        Me.tbUser3.Size = New System.Drawing.Size(190, 39)
        Me.tbUser3.TabIndex = 16
        Me.tbUser3.TabStop = False
        '
        'tbUser2
        '
        Me.tbUser2.Location = New System.Drawing.Point(131, 349)
        Me.tbUser2.MaxLength = 255
        Me.tbUser2.Name = "tbUser2"
        Me.tbUser2.Size = New System.Drawing.Size(190, 20)
        Me.tbUser2.TabIndex = 12
        Me.tbUser2.TabStop = False
        '
        'tbUser1
        '
        Me.tbUser1.Location = New System.Drawing.Point(131, 329)
        Me.tbUser1.MaxLength = 255
        Me.tbUser1.Name = "tbUser1"
        Me.tbUser1.Size = New System.Drawing.Size(190, 20)
        Me.tbUser1.TabIndex = 11
        Me.tbUser1.TabStop = False
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(448, 349)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(56, 23)
        Me.btnAdd.TabIndex = 19
        Me.btnAdd.Text = "Add"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(512, 349)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(56, 23)
        Me.btnUpdate.TabIndex = 20
        Me.btnUpdate.Text = "Update"
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(576, 349)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(56, 23)
        Me.btnDelete.TabIndex = 21
        Me.btnDelete.Text = "Delete"
        '
        'btnMenu
        '
        Me.btnMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMenu.Location = New System.Drawing.Point(928, 4)
        Me.btnMenu.Name = "btnMenu"
        Me.btnMenu.Size = New System.Drawing.Size(88, 23)
        Me.btnMenu.TabIndex = 569
        Me.btnMenu.Text = "Menu"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "mdb"
        Me.OpenFileDialog1.Filter = "Contacts database|*.mdb"
        '
        'lvDocuments
        '
        Me.lvDocuments.AllowDrop = True
        Me.lvDocuments.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvDocuments.ContextMenuStrip = Me.DocumentContextMenuStrip
        Me.lvDocuments.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvDocuments.HideSelection = False
        Me.lvDocuments.Location = New System.Drawing.Point(649, 384)
        Me.lvDocuments.Name = "lvDocuments"
        Me.lvDocuments.Size = New System.Drawing.Size(367, 73)
        Me.lvDocuments.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvDocuments.TabIndex = 578
        Me.lvDocuments.TileSize = New System.Drawing.Size(275, 70)
        Me.lvDocuments.UseCompatibleStateImageBehavior = False
        Me.lvDocuments.View = System.Windows.Forms.View.Tile
        '
        'DocumentContextMenuStrip
        '
        Me.DocumentContextMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddFileToolStripMenuItem, Me.OpenToolStripMenuItem1, Me.DeleteToolStripMenuItem})
        Me.DocumentContextMenuStrip.Name = "DocumentContextMenuStrip"
        Me.DocumentContextMenuStrip.Size = New System.Drawing.Size(167, 70)
        '
        'AddFileToolStripMenuItem
        '
        Me.AddFileToolStripMenuItem.Name = "AddFileToolStripMenuItem"
        Me.AddFileToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.AddFileToolStripMenuItem.Text = "Add Document"
        '
        'OpenToolStripMenuItem1
        '
        Me.OpenToolStripMenuItem1.Name = "OpenToolStripMenuItem1"
        Me.OpenToolStripMenuItem1.Size = New System.Drawing.Size(166, 22)
        Me.OpenToolStripMenuItem1.Text = "Open Document"
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(166, 22)
        Me.DeleteToolStripMenuItem.Text = "Delete Document"
        '
        'btnView
        '
        Me.btnView.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnView.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnView.Location = New System.Drawing.Point(649, 463)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(80, 23)
        Me.btnView.TabIndex = 580
        Me.btnView.Text = "Change View"
        '
        'btnFileAdd
        '
        Me.btnFileAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFileAdd.Location = New System.Drawing.Point(939, 461)
        Me.btnFileAdd.Name = "btnFileAdd"
        Me.btnFileAdd.Size = New System.Drawing.Size(77, 25)
        Me.btnFileAdd.TabIndex = 579
        Me.btnFileAdd.Text = "Add File"
        '
        'btnFileDel
        '
        Me.btnFileDel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFileDel.Location = New System.Drawing.Point(859, 461)
        Me.btnFileDel.Name = "btnFileDel"
        Me.btnFileDel.Size = New System.Drawing.Size(77, 25)
        Me.btnFileDel.TabIndex = 581
        Me.btnFileDel.Text = "Del File"
        '
        'SmallImageList1
        '
        Me.SmallImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.SmallImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.SmallImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'LargeImageList1
        '
        Me.LargeImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.LargeImageList1.ImageSize = New System.Drawing.Size(40, 40)
        Me.LargeImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label22.Location = New System.Drawing.Point(647, 364)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(133, 17)
        Me.Label22.TabIndex = 583
        Me.Label22.Text = "Documents for Contact"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = My.Resources.Resources.busime_250x98
        Me.PictureBox1.Location = New System.Drawing.Point(2, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(252, 100)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 588
        Me.PictureBox1.TabStop = False
        '
        'pbMail3
        '
        Me.pbMail3.Image = My.Resources.Resources.mail2_16x16
        Me.pbMail3.Location = New System.Drawing.Point(323, 211)
        Me.pbMail3.Name = "pbMail3"
        Me.pbMail3.Size = New System.Drawing.Size(16, 16)
        Me.pbMail3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbMail3.TabIndex = 586
        Me.pbMail3.TabStop = False
        '
        'pbWeb
        '
        Me.pbWeb.Image = My.Resources.Resources.web_16x16
        Me.pbWeb.Location = New System.Drawing.Point(323, 231)
        Me.pbWeb.Name = "pbWeb"
        Me.pbWeb.Size = New System.Drawing.Size(16, 16)
        Me.pbWeb.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbWeb.TabIndex = 587
        Me.pbWeb.TabStop = False
        '
        'pbMail1
        '
        Me.pbMail1.Image = My.Resources.Resources.mail2_16x16
        Me.pbMail1.Location = New System.Drawing.Point(323, 191)
        Me.pbMail1.Name = "pbMail1"
        Me.pbMail1.Size = New System.Drawing.Size(16, 16)
        Me.pbMail1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbMail1.TabIndex = 584
        Me.pbMail1.TabStop = False
        '
        'RadStatusStrip1
        '
        Me.RadStatusStrip1.AutoSize = True
        Me.RadStatusStrip1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.ssStatus})
        Me.RadStatusStrip1.LayoutStyle = Telerik.WinControls.UI.RadStatusBarLayoutStyle.Stack
        Me.RadStatusStrip1.Location = New System.Drawing.Point(0, 492)
        Me.RadStatusStrip1.Name = "RadStatusStrip1"
        Me.RadStatusStrip1.Size = New System.Drawing.Size(1016, 24)
        Me.RadStatusStrip1.TabIndex = 589
        Me.RadStatusStrip1.Text = "RadStatusStrip1"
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
        'llPostcode
        '
        Me.llPostcode.AutoSize = True
        Me.llPostcode.Location = New System.Drawing.Point(535, 192)
        Me.llPostcode.Name = "llPostcode"
        Me.llPostcode.Size = New System.Drawing.Size(85, 15)
        Me.llPostcode.TabIndex = 590
        Me.llPostcode.TabStop = True
        Me.llPostcode.Text = "Show On Map"
        '
        'tmrUpdateStartup
        '
        Me.tmrUpdateStartup.Interval = 10000
        '
        'Contacts
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 516)
        Me.Controls.Add(Me.llPostcode)
        Me.Controls.Add(Me.RadStatusStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pbMail3)
        Me.Controls.Add(Me.pbWeb)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.lvDocuments)
        Me.Controls.Add(Me.pbMail1)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.btnMenu)
        Me.Controls.Add(Me.btnFileAdd)
        Me.Controls.Add(Me.llRalroliaMe)
        Me.Controls.Add(Me.tbFaxNo)
        Me.Controls.Add(Me.btnFileDel)
        Me.Controls.Add(Me.tbBusinessAddress)
        Me.Controls.Add(Me.lvNotes)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.tbNotes)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.tbUser3)
        Me.Controls.Add(Me.tbMobileTel)
        Me.Controls.Add(Me.tbUser2)
        Me.Controls.Add(Me.tbUser1)
        Me.Controls.Add(Me.tb1stBusinessTel)
        Me.Controls.Add(Me.tbHomeTel)
        Me.Controls.Add(Me.tbWebPage)
        Me.Controls.Add(Me.tb1stBusinessEmail)
        Me.Controls.Add(Me.tbHomeEmail)
        Me.Controls.Add(Me.tbBusinessPostcode)
        Me.Controls.Add(Me.tbJobTitle)
        Me.Controls.Add(Me.tbCompany)
        Me.Controls.Add(Me.btnAddNote)
        Me.Controls.Add(Me.tbLastName)
        Me.Controls.Add(Me.tbFirstName)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lvContacts)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lbUser3)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lbUser2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lbUser1)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1024, 900)
        Me.MinimumSize = New System.Drawing.Size(1024, 550)
        Me.Name = "Contacts"
        Me.RootElement.ApplyShapeToControl = True
        Me.RootElement.MaxSize = New System.Drawing.Size(1024, 900)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BraviVik"
        CType(Me.txtSearch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnAddNote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbUser1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbUser2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbUser3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbFirstName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbLastName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbCompany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbJobTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tb1stBusinessEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbHomeEmail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbBusinessAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbBusinessPostcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbWebPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tb1stBusinessTel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbHomeTel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbMobileTel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbFaxNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbNotes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbUser3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbUser2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbUser1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnMenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DocumentContextMenuStrip.ResumeLayout(False)
        CType(Me.btnView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnFileAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnFileDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMail3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbWeb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbMail1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
