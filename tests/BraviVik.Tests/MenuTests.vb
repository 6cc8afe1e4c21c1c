''' <summary>
''' Exercises the menu window opened from the main contacts window: user field names, search order,
''' CSV export, clearing, backup, moving the database and switching to another one. TwoContacts
''' seeds a database with two contacts, and UseMenu sets up the work for when the menu appears,
''' opens it from the main window and closes it afterwards. Each test answers its dialogs before the
''' click that raises them, then checks the database file, the settings or the main window.
''' </summary>
Public Class MenuTests

    Private Shared Function TwoContacts(ByVal ui As Ui) As String
        Dim db As String = ui.NewDatabase()
        ' Ada's mobile is all digits with a leading zero, while Grace's has a space and her
        ' postcode is empty; the export test relies on this difference.
        Ui.Query(db, "INSERT INTO Contacts (CFirstName, CLastName, CCompany, CMobileNo, CBusinessPostcode) VALUES ('Ada', 'Lovelace', 'Engines', '01234567', 'AB1 2CD'), ('Grace', 'Hopper', 'Navy', '01234 567', '')")
        Return db
    End Function

    ''' <summary>Opens the menu from the main window and works it; the menu is closed afterwards if still open.</summary>
    Private Shared Sub UseMenu(ByVal ui As Ui, ByVal main As Contacts, ByVal work As Action(Of frmMenu))
        ui.Answer("BraviVik: Menu", Sub(f)
                                        work(CType(f, frmMenu))
                                        ' Lets the menu's own work settle; a button that closes
                                        ' the menu leaves it disposed, and then Close is skipped.
                                        Ui.Pump()
                                        If Not f.IsDisposed Then f.Close()
                                    End Sub)
        ' The handler is registered first, since the menu opens during this click.
        main.btnMenu.PerformClick()
        Ui.Pump()
    End Sub

    <Fact>
    Public Sub UserFieldNamesAreSavedShownResetAndAskedForOnClose()
        Using ui As New Ui
            Dim main As Contacts = ui.Start(TwoContacts(ui))
            UseMenu(ui, main, Sub(menu)
                                  Assert.Equal("User Field 1", menu.tbUser1.Text)
                                  menu.tbUser1.Text = "Birthday"
                                  menu.btnUpdateUserFields.PerformClick()
                              End Sub)
            ' Only the renamed first field shows on the main window; the second still has its
            ' default name and stays hidden.
            Assert.Equal("Birthday", main.lbUser1.Text)
            Assert.True(main.tbUser1.Visible)
            Assert.False(main.tbUser2.Visible)

            ' This time the name is typed but not saved, so closing the menu asks whether to keep
            ' the change; Yes keeps it and Team's box shows.
            ui.Answer("Field names have changed", DialogResult.Yes)
            UseMenu(ui, main, Sub(menu) menu.tbUser2.Text = "Team")
            Assert.Contains("Field names have changed", ui.Seen)
            Assert.True(main.tbUser2.Visible)

            ui.Answer("Reset User Fields", DialogResult.Yes)
            UseMenu(ui, main, Sub(menu) menu.btnResetUserFields.PerformClick())
            Assert.False(main.tbUser1.Visible)
            ' Reset restores the default names, checked here for the fifth field directly in the
            ' database file.
            Assert.Equal("User Field 5", Ui.Query(ui.Folder & "/BraviVik.mdb", "SELECT UF5 FROM UserFields"))
        End Using
    End Sub

    <Fact>
    Public Sub SearchBoxOrderIsSavedAndTakenByTheList()
        Using ui As New Ui
            Dim main As Contacts = ui.Start(TwoContacts(ui))
            ' Option 3 is stored as the setting "3" and puts Company first, so the first column
            ' lists the companies in order.
            UseMenu(ui, main, Sub(menu) menu.rb3.Checked = True)
            Assert.Equal("3", Ui.Settings.SortOrder)
            Assert.Equal({"Company", "First Name", "Last Name"}, main.lvContacts.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text).ToArray())
            Assert.Equal({"Engines", "Navy"}, Ui.Texts(main.lvContacts))
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesEveryContactKeepingLeadingZeros()
        Using ui As New Ui
            Dim db As String = TwoContacts(ui)
            ' Gives Grace's notes embedded quotes so the last column shows how quotes are written.
            Ui.Query(db, "UPDATE Contacts SET CNotes = 'say ""hi""' WHERE CFirstName = 'Grace'")
            Dim main As Contacts = ui.Start(db)
            Dim csv As String = Path.Combine(ui.Folder, "out.csv")
            ui.AnswerFile("Export", csv)
            ui.Answer("Open file", DialogResult.No)
            Dim status As String = ""
            UseMenu(ui, main, Sub(menu)
                                  menu.btnExport.PerformClick()
                                  status = menu.ssStatus.Text
                              End Sub)
            Assert.Equal("2 records have been exported", status)
            Dim lines() As String = File.ReadAllLines(csv)
            Assert.Equal(3, lines.Length)
            Assert.StartsWith("First Name, Last Name,Company,", lines(0))
            Assert.StartsWith("""Ada"",""Lovelace"",""Engines"",", lines(1))
            ' Ada's all-digit mobile is written as ="01234567", which spreadsheets read as text,
            ' so its leading zero survives; Grace's number with a space is only quoted.
            Assert.Contains(",=""01234567"",", lines(1))
            Assert.Contains(",""01234 567"",", lines(2))
            ' Notes is the last column: say "hi" becomes "say ""hi""", each quote doubled inside
            ' the quoted field.
            Assert.EndsWith(",""say """"hi""""""", lines(2))
        End Using
    End Sub

    <Fact>
    Public Sub ClearAllAsksThenEmptiesTheDatabaseAndTheMainWindow()
        Using ui As New Ui
            Dim db As String = TwoContacts(ui)
            Dim main As Contacts = ui.Start(db)
            ui.Answer("Delete all contacts", DialogResult.No)
            UseMenu(ui, main, Sub(menu) menu.btnClearAll.PerformClick())
            Assert.Equal(2L, Ui.Query(db, "SELECT COUNT(*) FROM Contacts"))

            ui.Answer("Delete all contacts", DialogResult.Yes)
            ui.Answer("Contacts deleted", DialogResult.OK)
            ' An emptied database prompts for a first contact, as at a first start.
            ui.Answer("Add a contact", DialogResult.OK)
            UseMenu(ui, main, Sub(menu) menu.btnClearAll.PerformClick())
            Assert.Equal(0L, Ui.Query(db, "SELECT COUNT(*) FROM Contacts"))
            Assert.Equal(0L, Ui.Query(db, "SELECT COUNT(*) FROM Notes"))
            Assert.Equal(0, main.lvContacts.Items.Count)
            Assert.Equal("", main.tbFirstName.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Drops a file on the main window as a document of the current contact and returns ContactID,
    ''' the Files subfolder where the file is expected to land.
    ''' </summary>
    Private Shared Function WithDocument(ByVal ui As Ui, ByVal main As Contacts) As String
        Dim doc As String = Path.Combine(ui.Folder, "letter.txt")
        File.WriteAllText(doc, "letter")
        Ui.Raise(main, "OnDragDrop", Ui.FileDrop(doc))
        Return ContactID
    End Function

    <Fact>
    Public Sub BackupCopiesTheDatabaseAndDocumentsAndRemembersTheFolder()
        Using ui As New Ui
            Dim main As Contacts = ui.Start(TwoContacts(ui))
            Dim dest As String = Path.Combine(ui.Folder, "backups")
            Directory.CreateDirectory(dest)
            Ui.Settings.backupfolder = dest
            Dim backup As Action(Of frmMenu) = Sub(menu)
                                                   ' The answer registered for an empty title clicks
                                                   ' that dialog's accept button.
                                                   ui.Answer("", Sub(f) CType(f.AcceptButton, Button).PerformClick())
                                                   ui.Answer("Backup Complete", DialogResult.OK)
                                                   menu.btnBackUpDatabase.PerformClick()
                                               End Sub
            ' A database with no documents yet has no Files folder.
            UseMenu(ui, main, backup)
            Assert.Contains("Backup Complete", ui.Seen)
            ' The backup is a BraviVik_Backup folder inside dest that holds a working copy of the
            ' database.
            Assert.Equal(2L, Ui.Query(Path.Combine(dest, "BraviVik_Backup", "BraviVik.mdb"), "SELECT COUNT(*) FROM Contacts"))

            Dim id As String = WithDocument(ui, main)
            UseMenu(ui, main, backup)
            ' The second backup, made after a document was dropped, also copies Files under the
            ' contact's id.
            Assert.Equal("letter", File.ReadAllText(Path.Combine(dest, "BraviVik_Backup", "Files", id, "letter.txt")))
            Assert.Equal(dest, Ui.Settings.backupfolder)
        End Using
    End Sub

    <Fact>
    Public Sub MoveTakesTheDatabaseAndDocumentsAndTheProgramGoesOnThere()
        Using ui As New Ui
            Dim main As Contacts = ui.Start(TwoContacts(ui))
            Dim id As String = WithDocument(ui, main)
            Dim dest As String = Path.Combine(ui.Folder, "moved")
            Directory.CreateDirectory(dest)
            ui.Answer("Move Database", DialogResult.Yes)
            ui.Answer("Move Complete", DialogResult.OK)
            UseMenu(ui, main, Sub(menu)
                                  ' The move target is set on the menu's folder dialog before the
                                  ' move button is pressed.
                                  menu.fbdBackup.SelectedPath = dest
                                  ui.Answer("", Sub(f) CType(f.AcceptButton, Button).PerformClick())
                                  menu.btnMoveDatabase.PerformClick()
                              End Sub)
            Assert.Contains("Move Complete", ui.Seen)
            ' The database leaves the test folder and the documents go with it, while the main
            ' window keeps its two contacts.
            Assert.False(File.Exists(Path.Combine(ui.Folder, "BraviVik.mdb")))
            Assert.Equal("letter", File.ReadAllText(Path.Combine(dest, "Files", id, "letter.txt")))
            Assert.Equal(2, main.lvContacts.Items.Count)
            ui.Answer("Database Name", DialogResult.OK)
            UseMenu(ui, main, Sub(menu) Ui.Raise(menu.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(menu.LinkLabel1.Links(0))))
            Assert.Contains("Database Name", ui.Seen)

            Dim card As String = Path.Combine(ui.Folder, "card.txt")
            File.WriteAllText(card, "card")
            Ui.Raise(main, "OnDragDrop", Ui.FileDrop(card))
            ' A file dropped after the move is stored under the new folder's Files.
            Assert.True(File.Exists(Path.Combine(dest, "Files", ContactID, "card.txt")))
        End Using
    End Sub

    <Fact>
    Public Sub SelectAnotherDatabaseTakesVersionOneAndRefusesOthers()
        Using ui As New Ui
            Dim main As Contacts = ui.Start(TwoContacts(ui))
            Dim other As String = ui.NewDatabase("Other.mdb")
            Ui.Query(other, "INSERT INTO Contacts (CFirstName) VALUES ('Zoe')")
            Dim wrong As String = ui.NewDatabase("Wrong.mdb")
            ' Version 7 is refused, so choosing Wrong.mdb must leave the current database and its
            ' two records in use.
            Ui.Query(wrong, "UPDATE DBVersion SET VersionNo = '7'")

            ui.AnswerFile("Select new contacts database", wrong)
            ui.Answer("Invalid database", DialogResult.OK)
            UseMenu(ui, main, Sub(menu) menu.btnChangeDatabase.PerformClick())
            Assert.Contains("Invalid database", ui.Seen)
            Assert.Equal(Path.Combine(ui.Folder, "BraviVik.mdb"), DBName)
            Assert.Equal(2L, CLng(DBCountRecords("Contacts", "")))

            ui.AnswerFile("Select new contacts database", other)
            ui.Answer("Database changed", DialogResult.OK)
            UseMenu(ui, main, Sub(menu) menu.btnChangeDatabase.PerformClick())
            ' Switching writes the new path to the cfg file and reloads the list from Other.mdb.
            Assert.Equal(other, File.ReadAllText(Ui.CfgFile))
            Assert.Equal({"Zoe"}, Ui.Texts(main.lvContacts, 1))
        End Using
    End Sub

End Class
