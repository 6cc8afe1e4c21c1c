Imports System.Drawing

''' <summary>
''' Each test starts from ui.NewDatabase() inside its own Using block, fills it with plain SQL and
''' checks the Contacts form both on screen and by querying the database after each action.
''' SortOrder "1" (FirstLastCompany) puts the first name in column 0, so contacts are clicked and
''' compared by first name.
''' </summary>
Public Class ContactsTests

    ''' <summary>
    ''' The contacts are inserted in the order Hopper, Lovelace, Turing, and the view test's notes
    ''' rely on Ada being NCID 2.
    ''' </summary>
    Private Shared Function ThreeContacts(ByVal ui As Ui) As String
        Dim db As String = ui.NewDatabase()
        Ui.Query(db, "INSERT INTO Contacts (CFirstName, CLastName, CCompany) VALUES ('Grace', 'Hopper', 'Navy'), ('Ada', 'Lovelace', 'Engines'), ('Alan', 'Turing', 'Bletchley')")
        Return db
    End Function

    ''' <summary>
    ''' With SortOrder "2" (CompanyLastFirst) the columns run Company, Last Name, First Name. Before
    ''' any click, the rows come as Ada, Alan, Grace, whose companies are Engines, Bletchley, Navy.
    ''' </summary>
    <Fact>
    Public Sub FindListsInTheSavedOrderNarrowsOnceTypingPausesAndSortsByAColumn()
        Using ui As New Ui
            Dim db As String = ThreeContacts(ui)
            Ui.Settings.SortOrder = "2"
            Dim main As Contacts = ui.Start(db)
            Assert.Equal({"Company", "Last Name", "First Name"}, main.lvContacts.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text).ToArray())
            Assert.Equal({"Engines", "Bletchley", "Navy"}, Ui.Texts(main.lvContacts))

            ' The first click on column 0 gives Navy, Engines, Bletchley, which is descending
            ' company order. The second click on the same column flips it to ascending.
            Ui.Raise(main.lvContacts, "OnColumnClick", New ColumnClickEventArgs(0))
            Assert.Equal({"Navy", "Engines", "Bletchley"}, Ui.Texts(main.lvContacts))
            Ui.Raise(main.lvContacts, "OnColumnClick", New ColumnClickEventArgs(0))
            Assert.Equal({"Bletchley", "Engines", "Navy"}, Ui.Texts(main.lvContacts))

            ' Before Ui.Pump(1200) the list still has all three rows. Only after it does "TUR"
            ' leave just Turing, matched without regard to case against the last name in column 1.
            main.txtSearch.Text = "TUR"
            Ui.Pump(100)
            Assert.Equal(3, main.lvContacts.Items.Count)
            Ui.Pump(1200)
            Assert.Equal({"Turing"}, Ui.Texts(main.lvContacts, 1))
        End Using
    End Sub

    <Fact>
    Public Sub EachSortOrderHasItsColumns()
        Using ui As New Ui
            Dim db As String = ThreeContacts(ui)
            ' These are the expected column 0 headers for each enumSortOrder value. 0
            ' (LastFirstCompany) starts with Last Name, 1 starts with First Name, and 2 and 3 both
            ' start with Company.
            Dim firsts() As String = {"Last Name", "First Name", "Company", "Company"}
            For order As Integer = 0 To 3
                Ui.Settings.SortOrder = order.ToString
                Dim main As Contacts = ui.Start(db)
                Assert.Equal(firsts(order), main.lvContacts.Columns(0).Text)
                main.Close()
                Ui.Pump()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ViewFillsTheFieldsNotesDocumentsIconsAndUserFields()
        Using ui As New Ui
            Dim db As String = ThreeContacts(ui)
            Ui.Query(db, "UPDATE Contacts SET C1stBusinessEmail = 'ada@engines.example', CBusinessPostcode = 'AB1 2CD', CBusinessAddress1 = '1 Mill Lane', CBusinessAddress3 = 'London', CUser1 = 'June' WHERE CFirstName = 'Ada'")
            ' Both notes belong to NCID 2, which is Ada. lvNotes is expected to list "newer"
            ' before "older", that is, newest NTimeCreated first.
            Ui.Query(db, "INSERT INTO Notes (NCID, NPriority, NDetail, NTimeCreated) VALUES (2, 4, 'older', '2020-01-01 10:00:00'), (2, 4, 'newer', '2021-01-01 10:00:00')")
            ' Only UF1 gets a caption, so tbUser1 (holding CUser1, "June") is expected to be
            ' visible and tbUser2 hidden.
            Ui.Query(db, "UPDATE UserFields SET UF1 = 'Birthday'")
            ' cv.txt sits under Files/2, the folder named after Ada's id, and is the one document
            ' lvDocuments is expected to list for her.
            Directory.CreateDirectory(Path.Combine(ui.Folder, "Files", "2"))
            File.WriteAllText(Path.Combine(ui.Folder, "Files", "2", "cv.txt"), "cv")
            Ui.Settings.SortOrder = "1"
            Dim main As Contacts = ui.Start(db)
            ' Grace, who has no email and no postcode, is shown first. The later checks on Ada
            ' therefore show those controls turned back on by Ada's own data.
            Ui.ClickItem(main.lvContacts, "Grace")
            Assert.False(main.pbMail1.Visible)
            Assert.False(main.llPostcode.Enabled)

            Ui.ClickItem(main.lvContacts, "Ada")
            Assert.Equal("Lovelace", main.tbLastName.Text)
            Assert.Equal("1 Mill Lane" & vbCrLf & "London", main.tbBusinessAddress.Text)
            Assert.Equal("June", main.tbUser1.Text)
            Assert.True(main.tbUser1.Visible)
            Assert.False(main.tbUser2.Visible)
            Assert.True(main.pbMail1.Visible)
            Assert.False(main.pbMail3.Visible)
            Assert.False(main.pbWeb.Visible)
            Assert.True(main.llPostcode.Enabled)
            Assert.Equal({"newer", "older"}, Ui.Texts(main.lvNotes, 1))
            Assert.Equal({"cv.txt"}, Ui.Texts(main.lvDocuments))
            ' Just after a contact is shown, nothing counts as changed, so Update stays disabled.
            Assert.False(main.btnUpdate.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub AddUpdateAndDeleteAContact()
        Using ui As New Ui
            Dim db As String = ThreeContacts(ui)
            Ui.Settings.SortOrder = "1"
            Dim main As Contacts = ui.Start(db)
            main.btnAdd.PerformClick()
            Assert.Equal("", main.tbFirstName.Text)
            Assert.False(main.btnAdd.Enabled)

            ' Notes alone don't make a contact complete. Update shows "Contact incomplete", and
            ' the table still has three rows.
            main.tbNotes.Text = "no name yet"
            ui.Answer("Contact incomplete", DialogResult.OK)
            main.btnUpdate.PerformClick()
            Assert.Contains("Contact incomplete", ui.Seen)
            Assert.Equal(3L, Ui.Query(db, "SELECT COUNT(*) FROM Contacts"))

            main.tbFirstName.Text = "Bob"
            ' Lines as typed here: a typed line break is a lone vbLf.
            main.tbBusinessAddress.Text = "1 High St" & vbLf & "Leeds" & vbLf & vbLf
            ' The text holds three line breaks and gives "1 High St", "Leeds" and "" for address
            ' columns 1 to 3. The new contact becomes the selected row, and it gets one note,
            ' "Contact created".
            main.btnUpdate.PerformClick()
            Ui.Pump()
            Assert.Equal(4, main.lvContacts.Items.Count)
            Assert.Equal("Bob", main.lvContacts.SelectedItems(0).Text)
            Assert.Equal({"Contact created"}, Ui.Texts(main.lvNotes, 1))
            Assert.Equal("1 High St", Ui.Query(db, "SELECT CBusinessAddress1 FROM Contacts WHERE CFirstName = 'Bob'"))
            Assert.Equal("Leeds", Ui.Query(db, "SELECT CBusinessAddress2 FROM Contacts WHERE CFirstName = 'Bob'"))
            Assert.Equal("", Ui.Query(db, "SELECT CBusinessAddress3 FROM Contacts WHERE CFirstName = 'Bob'"))

            ' A second Update on the saved contact changes its CCompany row and adds a "Contact
            ' updated" note.
            main.tbCompany.Text = "Builders"
            main.btnUpdate.PerformClick()
            Ui.Pump()
            Assert.Equal("Builders", Ui.Query(db, "SELECT CCompany FROM Contacts WHERE CFirstName = 'Bob'"))
            Assert.Contains("Contact updated", Ui.Texts(main.lvNotes, 1))

            ' In first-name order, Bob sat between Alan and Grace. After the delete, the list is
            ' back to the three starting contacts, and the form shows Alan, the contact just
            ' before him.
            ui.Answer("Delete contact?", DialogResult.Yes)
            main.btnDelete.PerformClick()
            Ui.Pump()
            Assert.Equal(0L, Ui.Query(db, "SELECT COUNT(*) FROM Contacts WHERE CFirstName = 'Bob'"))
            Assert.Equal({"Ada", "Alan", "Grace"}, Ui.Texts(main.lvContacts))
            Assert.Equal("Alan", main.tbFirstName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ContactsWithoutARecordAndFailedSavesOrFoldersLoseNothing()
        Using ui As New Ui
            Dim db As String = ThreeContacts(ui)
            ' A file where the documents folder should be, so it cannot be made.
            File.WriteAllText(Path.Combine(ui.Folder, "Files"), "")
            Ui.Settings.SortOrder = "1"
            Dim main As Contacts = ui.Start(db)
            ' The drop fails while making the Files folder, because a file already has that name.
            ' The failure is reported rather than thrown.
            ui.Answer("Failure to create system document folder", DialogResult.OK)
            Ui.Raise(main, "OnDragDrop", Ui.FileDrop(Path.Combine(ui.Folder, "BraviVik.mdb")))
            Assert.Contains("Failure to create system document folder", ui.Seen)

            ' Delete after Add: the new contact has no record, and the one still selected stays.
            main.btnAdd.PerformClick()
            main.btnDelete.PerformClick()
            Assert.Equal(3, main.lvContacts.Items.Count)
            Assert.Equal(3L, Ui.Query(db, "SELECT COUNT(*) FROM Contacts"))

            ' The trigger makes every INSERT into Contacts fail, so saving Bob takes the database
            ' error path. The message is shown, ChangeMade stays True, and the status text is not
            ' the success text.
            Ui.Query(db, "CREATE TRIGGER refuse BEFORE INSERT ON Contacts BEGIN SELECT RAISE(ABORT, 'refused'); END")
            main.tbFirstName.Text = "Bob"
            ui.Answer("Database error", DialogResult.OK)
            main.btnUpdate.PerformClick()
            Assert.Contains("Database error", ui.Seen)
            Assert.True(main.ChangeMade)
            Assert.NotEqual("Contact has been updated", main.ssStatus.Text)
        End Using
        Using ui As New Ui
            ' A contact typed in without a record is inserted when Add, another contact or the
            ' menu saves it: Bob after the last contact was deleted, Cy and Di after Add.
            Dim db As String = ui.NewDatabase()
            Ui.Query(db, "INSERT INTO Contacts (CFirstName) VALUES ('Ada')")
            Ui.Settings.SortOrder = "1"
            Dim main As Contacts = ui.Start(db)
            ' After Ada, the only contact, is deleted, Bob is typed in with no record. Yes at
            ' Add's prompt then makes Bob the table's only row.
            ui.Answer("Delete contact?", DialogResult.Yes)
            main.btnDelete.PerformClick()
            main.tbFirstName.Text = "Bob"
            ui.Answer("Contact updated", DialogResult.Yes)
            main.btnAdd.PerformClick()
            Assert.Equal("Bob", Ui.Query(db, "SELECT CFirstName FROM Contacts"))

            ' Each exit has its own prompt. Another contact in the list asks "Contact has
            ' changed", Add asks "Contact updated", and the menu asks "Changes made to contact".
            ' Yes at each one saves the contact typed in, so Bob, Cy and Di all end up in
            ' Contacts.
            main.tbFirstName.Text = "Cy"
            ui.Answer("Contact has changed", DialogResult.Yes)
            Ui.ClickItem(main.lvContacts, "Bob")
            main.btnAdd.PerformClick()
            main.tbFirstName.Text = "Di"
            ui.Answer("Changes made to contact", DialogResult.Yes)
            ui.Answer("BraviVik: Menu", Sub(f) f.Close())
            main.btnMenu.PerformClick()
            Ui.Pump()
            Assert.Equal(3L, Ui.Query(db, "SELECT COUNT(*) FROM Contacts WHERE CFirstName IN ('Bob', 'Cy', 'Di')"))
        End Using
    End Sub

    <Fact>
    Public Sub ChangesAreNotLostWhenLeavingAddingOrClosing()
        Using ui As New Ui
            Dim db As String = ThreeContacts(ui)
            Ui.Settings.SortOrder = "1"
            Dim main As Contacts = ui.Start(db)
            ' The form starts on Ada, as the later checks show, so the job title is typed into her
            ' record.
            main.tbJobTitle.Text = "Countess"

            ' Cancel at this prompt keeps Ada on the form and still selected in the list, instead
            ' of moving to Grace.
            ui.Answer("Contact has changed", DialogResult.Cancel)
            Ui.ClickItem(main.lvContacts, "Grace")
            Assert.Equal("Ada", main.tbFirstName.Text)
            Assert.Equal("Ada", main.lvContacts.SelectedItems(0).Text)

            ' Cancel at Add's prompt leaves the typed job title in place instead of clearing the
            ' fields.
            ui.Answer("Contact updated", DialogResult.Cancel)
            main.btnAdd.PerformClick()
            Assert.Equal("Countess", main.tbJobTitle.Text)

            ' Cancel on closing keeps the form open, so IsDisposed stays False.
            ui.Answer("Changes made to contact", DialogResult.Cancel)
            main.Close()
            Ui.Pump()
            Assert.False(main.IsDisposed)

            ' With Yes, Countess is written to Ada's row, and only then does Grace come onto the
            ' form.
            ui.Answer("Contact has changed", DialogResult.Yes)
            Ui.ClickItem(main.lvContacts, "Grace")
            Assert.Equal("Countess", Ui.Query(db, "SELECT CJobTitle FROM Contacts WHERE CFirstName = 'Ada'"))
            Assert.Equal("Grace", main.tbFirstName.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Fills frmNoteMaint's detail and priority and presses OK, which sets its Detail and Priority.
    ''' The priority is given as an enumNotePriority name; "highest" is later found stored as
    ''' NPriority 3.
    ''' </summary>
    Private Shared Sub WriteNote(ByVal ui As Ui, ByVal detail As String, ByVal priority As String)
        ui.Answer("Note", Sub(f)
                              Dim note As frmNoteMaint = CType(f, frmNoteMaint)
                              note.tbDetail.Text = detail
                              note.cbPriority.SelectedItem = priority
                              note.btnOK.PerformClick()
                          End Sub)
    End Sub

    <Fact>
    Public Sub NotesAreAddedWithTheirPriorityColourShownWholeAndSorted()
        Using ui As New Ui
            Dim db As String = ThreeContacts(ui)
            Dim main As Contacts = ui.Start(db)
            ' The detail spans two lines. Its list item shows them joined by a space, as "Call
            ' back about the engine".
            WriteNote(ui, "Call back" & vbCrLf & "about the engine", "highest")
            main.btnAddNote.PerformClick()
            WriteNote(ui, "Agreed", "high")
            main.btnAddNote.PerformClick()
            ' Cancel leaves frmNoteMaint's Detail "", and no third note is written, so the count
            ' stays 2.
            ui.Answer("Note", DialogResult.Cancel)
            main.btnAddNote.PerformClick()
            Assert.Equal(2L, Ui.Query(db, "SELECT COUNT(*) FROM Notes"))
            Assert.Equal(3L, Ui.Query(db, "SELECT NPriority FROM Notes WHERE NDetail LIKE 'Call back%'"))

            ' Items are keyed by their detail text to check their colours: highest priority shows
            ' red and high shows green.
            Dim byText = main.lvNotes.Items.Cast(Of ListViewItem).ToDictionary(Function(i) i.SubItems(1).Text)
            Assert.Equal(Color.Red, byText("Call back about the engine").ForeColor)
            Assert.Equal(Color.Green, byText("Agreed").ForeColor)

            ' Unlike the contact list, the first click on a notes column sorts ascending (Agreed
            ' before Call back), and the second click sorts descending.
            Ui.Raise(main.lvNotes, "OnColumnClick", New ColumnClickEventArgs(1))
            Assert.Equal({"Agreed", "Call back about the engine"}, Ui.Texts(main.lvNotes, 1))
            Ui.Raise(main.lvNotes, "OnColumnClick", New ColumnClickEventArgs(1))
            Assert.Equal({"Call back about the engine", "Agreed"}, Ui.Texts(main.lvNotes, 1))
            Ui.Raise(main.lvNotes, "OnColumnClick", New ColumnClickEventArgs(0))

            ' Double-clicking a selected note is expected to bring up "Note details".
            main.lvNotes.Items(0).Selected = True
            ui.Answer("Note details", DialogResult.OK)
            Ui.Raise(main.lvNotes, "OnDoubleClick", EventArgs.Empty)
            Assert.Contains("Note details", ui.Seen)
        End Using
    End Sub

    <Fact>
    Public Sub DocumentsAreAddedDroppedViewedAndRemoved()
        Using ui As New Ui
            Dim db As String = ThreeContacts(ui)
            Dim letter As String = Path.Combine(ui.Folder, "letter.txt")
            Dim photo As String = Path.Combine(ui.Folder, "photo.txt")
            Dim plan As String = Path.Combine(ui.Folder, "plan.txt")
            File.WriteAllText(letter, "letter")
            File.WriteAllText(photo, "photo")
            File.WriteAllText(plan, "plan")
            Dim main As Contacts = ui.Start(db)
            ' Documents are expected in a Files subfolder named after ContactID, the global id of
            ' the contact on the form.
            Dim folder As String = Path.Combine(ui.Folder, "Files", ContactID)

            ' Adding letter.txt puts a file with the same text into that folder and logs a "File
            ' added: letter.txt" note for the contact.
            ui.AnswerFile("Select the location", letter)
            main.btnFileAdd.PerformClick()
            Assert.Equal("letter", File.ReadAllText(Path.Combine(folder, "letter.txt")))
            Assert.Equal(1L, Ui.Query(db, "SELECT COUNT(*) FROM Notes WHERE NDetail = 'File added: letter.txt' AND NCID = " & ContactID))

            ' Three ways in are covered: btnFileAdd, a drop on the form, and a drop on
            ' lvDocuments, whose drag-enter sets the effect to All. Together they give three
            ' files, listed by name, each with its own 16 by 16 image.
            Ui.Raise(main, "OnDragDrop", Ui.FileDrop(photo))
            Dim enter As DragEventArgs = Ui.FileDrop(plan)
            Ui.Raise(main.lvDocuments, "OnDragEnter", enter)
            Assert.Equal(DragDropEffects.All, enter.Effect)
            Ui.Raise(main.lvDocuments, "OnDragDrop", enter)
            Assert.Equal({"letter.txt", "photo.txt", "plan.txt"}, Ui.Texts(main.lvDocuments))
            Assert.Equal(3, main.lvDocuments.SmallImageList.Images.Count)
            Assert.Equal(New Size(16, 16), main.lvDocuments.SmallImageList.ImageSize)

            ' btnFileDel turns on only once an item is selected. In name order, photo.txt is item
            ' 1.
            Assert.False(main.btnFileDel.Enabled)
            main.lvDocuments.Items(1).Selected = True
            Ui.Pump()
            Assert.True(main.btnFileDel.Enabled)
            Assert.True(main.OpenToolStripMenuItem1.Enabled)
            ui.Answer("Deleting documents", DialogResult.Yes)
            main.btnFileDel.PerformClick()
            ' Removing the document deletes the file from the folder, drops it from the list and
            ' logs "File removed: photo.txt". The Delete menu item is off again afterwards.
            Assert.False(File.Exists(Path.Combine(folder, "photo.txt")))
            Assert.Equal({"letter.txt", "plan.txt"}, Ui.Texts(main.lvDocuments))
            Assert.Equal(1L, Ui.Query(db, "SELECT COUNT(*) FROM Notes WHERE NDetail = 'File removed: photo.txt' AND NCID = " & ContactID))
            Assert.False(main.DeleteToolStripMenuItem.Enabled)

            ' A double-click on a selected document raises Files_Opened with the files. The
            ' handler keeps them so the test can see the event fired.
            Dim opened As ArrayList = Nothing
            AddHandler main.Files_Opened, Sub(files) opened = files
            main.lvDocuments.Items(0).Selected = True
            ui.Answer("Failure to open document", DialogResult.OK)
            Ui.Raise(main.lvDocuments, "OnDoubleClick", EventArgs.Empty)
            Assert.NotNull(opened)
        End Using
    End Sub

    <Fact>
    Public Sub ChangeViewStepsThroughTheViewsAndIsKept()
        Using ui As New Ui
            Dim db As String = ThreeContacts(ui)
            Dim main As Contacts = ui.Start(db)
            Dim views As New List(Of View)
            ' Four clicks step through LargeIcon, SmallIcon, List and Tile, and a fifth wraps back
            ' to LargeIcon. A fresh ui.Start on the same database still shows LargeIcon after the
            ' form closes.
            For i As Integer = 1 To 4
                main.btnView.PerformClick()
                views.Add(main.lvDocuments.View)
            Next
            Assert.Equal({View.LargeIcon, View.SmallIcon, View.List, View.Tile}, views.ToArray())
            main.btnView.PerformClick()
            main.Close()
            Ui.Pump()
            Assert.Equal(View.LargeIcon, ui.Start(db).lvDocuments.View)
        End Using
    End Sub

    <Fact>
    Public Sub LinksShowOnlyForTheirFieldsAndTheLogoOpensTheAboutBox()
        Using ui As New Ui
            Dim db As String = ThreeContacts(ui)
            ' Grace gets a home email, a web page with no scheme, and a postcode that contains a
            ' space.
            Ui.Query(db, "UPDATE Contacts SET CHomeEmail = 'grace@home.example', CWebPage = 'www.navy.example', CBusinessPostcode = 'SW1A 1AA' WHERE CFirstName = 'Grace'")
            Ui.Settings.SortOrder = "1"
            Dim main As Contacts = ui.Start(db)
            Ui.ClickItem(main.lvContacts, "Grace")
            Assert.True(main.pbMail3.Visible)
            Assert.True(main.pbWeb.Visible)
            Assert.False(main.pbMail1.Visible)
            Assert.True(main.llPostcode.Enabled)

            ' This machine's Mono hands no address on, so each click reports the address it built.
            ui.Answer("Failure to open link", DialogResult.OK)
            ui.Answer("Failure to open link", DialogResult.OK)
            ui.Answer("Failure to open link", DialogResult.OK)
            Ui.Raise(main.pbMail3, "OnClick", EventArgs.Empty)
            Ui.Raise(main.pbWeb, "OnClick", EventArgs.Empty)
            Ui.Raise(main.llPostcode, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(main.llPostcode.Links(0)))
            Assert.Contains("Unable to open mailto:grace@home.example", ui.Seen)
            Assert.Contains("Unable to open http://www.navy.example", ui.Seen)
            Assert.Contains("Unable to open https://www.openstreetmap.org/search?query=SW1A%201AA", ui.Seen)

            ' The logo, PictureBox1, opens frmAbout, whose Load sets a title starting "About ".
            ui.Answer("About", DialogResult.OK)
            Ui.Raise(main.PictureBox1, "OnClick", EventArgs.Empty)
            Assert.Contains(ui.Seen, Function(t) t.StartsWith("About "))
        End Using
    End Sub

    <Fact>
    Public Sub TheStartupTimerSavesTheWindowPlaceAndContactOnce()
        Using ui As New Ui
            Dim db As String = ThreeContacts(ui)
            Dim main As Contacts = ui.Start(db)
            ' tmrUpdateStartup starts enabled. With its interval set to 100, by the end of
            ' Ui.Pump(500) it is disabled, and the settings hold ContactID and the form's Location
            ' and Size.
            Assert.True(main.tmrUpdateStartup.Enabled)
            main.tmrUpdateStartup.Interval = 100
            Ui.Pump(500)
            Assert.False(main.tmrUpdateStartup.Enabled)
            Assert.Equal(ContactID, Ui.Settings.LastContactID)
            Assert.Equal(main.Location, Ui.Settings.FormLocation)
            Assert.Equal(main.Size, Ui.Settings.FormSize)
        End Using
    End Sub

End Class
