''' <summary>
''' Covers start-up: opening the database the cfg file names, refusing one of another version, and a
''' first start without a cfg file that asks for a database, saves a contact and later restores it
''' with the window position. The second class calls the record helpers on cnn1 directly and checks
''' that they leave the connection as they found it.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartOpensTheDatabaseThatTheCfgNames()
        Using ui As New Ui
            Dim db As String = ui.NewDatabase()
            Ui.Query(db, "INSERT INTO Contacts (CFirstName, CLastName) VALUES ('Ada', 'Lovelace')")
            Dim main As Contacts = ui.Start(db)
            ' A normal start shows the registration message, and the first contact fills the
            ' detail boxes.
            Assert.Contains("BraviVik registration", ui.Seen)
            Assert.Equal(1, main.lvContacts.Items.Count)
            Assert.Equal("Ada", main.tbFirstName.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartRefusesADatabaseOfAnotherVersion()
        Using ui As New Ui
            Dim db As String = ui.NewDatabase()
            Ui.Query(db, "UPDATE DBVersion SET VersionNo = '2'")
            ' No to the version prompt ends the start and disposes the main window.
            ui.Answer("Invalid database version", DialogResult.No)
            Dim main As Contacts = ui.Start(db)
            Assert.Contains("Invalid database version", ui.Seen)
            Assert.True(main.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub FirstStartAsksForTheDatabaseThenSavesAContactAndComesBackToIt()
        Using ui As New Ui
            Dim db As String = ui.NewDatabase()
            ui.Answer("Database not found", DialogResult.Yes)
            ui.AnswerFile("Open", db)
            ui.Answer("Add a contact", DialogResult.OK)
            ' Without the cfg file, the start asks for the database, the Open dialog returns db
            ' and db is written to the cfg file; its empty Contacts table brings up the Add a
            ' contact prompt.
            If File.Exists(Ui.CfgFile) Then File.Delete(Ui.CfgFile)
            Dim main As Contacts = Program.Forms.Contacts
            main.Show()
            Ui.Pump(1500)
            Assert.Contains("Add a contact", ui.Seen)
            Assert.Equal(db, File.ReadAllText(Ui.CfgFile))

            main.tbFirstName.Text = "Grace"
            main.tbCompany.Text = "Navy"
            main.btnUpdate.PerformClick()
            Ui.Pump()
            Assert.Equal(1, main.lvContacts.Items.Count)
            ' Saving a new contact also writes a note, listed first.
            Assert.Equal("Contact created", main.lvNotes.Items(0).SubItems(1).Text)
            Dim card As String = Path.Combine(ui.Folder, "card.txt")
            File.WriteAllText(card, "card")
            Ui.Raise(main, "OnDragDrop", Ui.FileDrop(card))
            Assert.True(File.Exists(Path.Combine(ui.Folder, "Files", ContactID, "card.txt")))
            main.Location = New Drawing.Point(40, 30)
            Ui.Pump()
            main.Close()
            Ui.Pump()

            ' A new start after Close shows the saved contact and the window where it was left.
            main = Program.Forms.Contacts
            main.Show()
            Ui.Pump(1500)
            Assert.Equal("Grace", main.tbFirstName.Text)
            Assert.Equal(New Drawing.Point(40, 30), main.Location)
        End Using
    End Sub

End Class

Public Class RalroliaModTests

    <Fact>
    Public Sub RecordHelpersCountFindUpdateAndDeleteOnTheDatabase()
        Using ui As New Ui
            Dim db As String = ui.NewDatabase()
            Ui.Connect(db)
            Ui.Query(db, "INSERT INTO Contacts (CFirstName, CCreatedBy) VALUES ('A', 'someone else')")
            Ui.Query(db, "INSERT INTO Contacts (CFirstName, CCreatedBy) VALUES ('B', '" & Username & "')")
            Ui.Query(db, "INSERT INTO Contacts (CFirstName, CCreatedBy) VALUES ('C', 'someone else')")

            Assert.Equal("1", DBGetVersionNo())
            Assert.Equal(3, DBCountRecords("Contacts", ""))
            Assert.Equal(1, DBCountRecords("Contacts", "CFirstName='A'"))
            Assert.True(DBRecordExists("Contacts", "CID=2", ""))
            Assert.False(DBRecordExists("Contacts", "CID=9", ""))
            ' Of the three rows, only B was created by Username, and the result is its CID 2, not
            ' C's 3.
            Assert.Equal("2", DBGetLastInsertedRecordID("Contacts", "CCreatedBy", "CID"))

            DBUpdateRecords("Contacts", "CCompany='O''Neil'", "CID=1")
            Assert.Equal("O'Neil", Ui.Query(db, "SELECT CCompany FROM Contacts WHERE CID=1"))
            ' DBValueCheck doubles the apostrophe so the literal reads 'Boss''s', and the empty
            ' condition updates all 3 rows.
            DBUpdateRecords("Contacts", "CJobTitle='" & DBValueCheck("Boss's") & "'", "")
            Assert.Equal(3L, Ui.Query(db, "SELECT COUNT(*) FROM Contacts WHERE CJobTitle='Boss''s'"))

            DBDeleteRecords("Contacts", "CID=1")
            Assert.Equal(2, DBCountRecords("Contacts", ""))
            DBDeleteRecords("Contacts", "")
            Assert.Equal(0, DBCountRecords("Contacts", ""))
            Assert.Equal(ConnectionState.Closed, cnn1.State)
        End Using
    End Sub

    <Fact>
    Public Sub AHelperLeavesAnOpenConnectionOpen()
        Using ui As New Ui
            Dim db As String = ui.NewDatabase()
            Ui.Connect(db)
            ' Opened by the test beforehand, so the helpers must leave it open.
            cnn1.Open()
            Assert.Equal(0, DBCountRecords("Contacts", ""))
            DBGetLastInsertedRecordID("Contacts", "CCreatedBy", "CID")
            Assert.Equal(ConnectionState.Open, cnn1.State)
        End Using
    End Sub

    <Fact>
    Public Sub VersionIsEmptyForAMissingFile()
        Using ui As New Ui
            Ui.Connect(Path.Combine(ui.Folder, "none.mdb"))
            ' A path with no file gives an empty version and creates no file.
            Assert.Equal("", DBGetVersionNo())
            Assert.False(File.Exists(Path.Combine(ui.Folder, "none.mdb")))
        End Using
    End Sub

End Class
