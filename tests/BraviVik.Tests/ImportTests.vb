''' <summary>
''' Drives the contact import form against new databases: Csv writes a file, then OpenImport or the
''' main window's menu opens frmImport on it. Mapped and Preview read back the field chosen for each
''' column and the values shown for the current row. The tests check how headings are matched to
''' fields, how paging moves the preview, which mappings are refused, and what the import counts,
''' stores and rejects. Each dialog is answered through ui before the click that raises it.
''' </summary>
Public Class ImportTests

    ''' <summary>
    ''' Heading row as the program's own export writes it, including the space after the first
    ''' comma; the heading test expects Business Address 4 to 6 and Shoe Size to stay unmapped.
    ''' </summary>
    Private Const ExportHeader As String = "First Name, Last Name,Company,Job Title,1st Business Email,Web Page,Business Tel,Mobile,Fax No,Business Address 1,Business Address 2,Business Address 3,Business Address 4,Business Address 5,Business Address 6,Business Postcode,Home Email,Home Tel,User Field 1,User Field 2,User Field 3,Notes,Shoe Size"

    ''' <summary>
    ''' Writes the rows to import.csv in the test folder and returns that path, so each call
    ''' replaces the file written before.
    ''' </summary>
    Private Shared Function Csv(ByVal ui As Ui, ByVal ParamArray lines() As String) As String
        Dim file As String = Path.Combine(ui.Folder, "import.csv")
        System.IO.File.WriteAllLines(file, lines)
        Return file
    End Function

    ''' <summary>
    ''' One entry per combo box in control order, which the assertions treat as column order; an
    ''' unmapped column gives an empty string.
    ''' </summary>
    Private Shared Function Mapped(ByVal import As frmImport) As String()
        Return import.tlp.Controls.OfType(Of ComboBox)().Select(Function(c) CType(c.SelectedItem, BSComboType).value).ToArray()
    End Function

    Private Shared Function Preview(ByVal import As frmImport) As String()
        Return import.tlp.Controls.OfType(Of Label)().Where(Function(l) l.Name.StartsWith("lbvalue")).Select(Function(l) l.Text).ToArray()
    End Function

    ''' <summary>Opens the import on its own, answering its file dialog, with cnn1 on a new database.</summary>
    Private Shared Function OpenImport(ByVal ui As Ui, ByVal file As String, ByRef db As String) As frmImport
        db = ui.NewDatabase()
        Ui.Connect(db)
        ui.AnswerFile("Select file to import", file)
        ' The five strings are the user field names; in the heading test, Birthday and Team map to
        ' CUser1 and CUser2 through them.
        Dim import As New frmImport("Birthday", "Team", "User Field 3", "User Field 4", "User Field 5")
        import.Show()
        Ui.Pump(1000)
        Return import
    End Function

    <Fact>
    Public Sub ImportFromTheMenuMapsPreviewsAndInsertsEachRecord()
        Using ui As New Ui
            Dim db As String = ui.NewDatabase()
            Ui.Query(db, "INSERT INTO Contacts (CFirstName) VALUES ('Ada')")
            Dim main As Contacts = ui.Start(db)
            ' Four data rows: Joan with every value, a row of empty cells, Tim with no mobile, and
            ' Alan alone. That gives 3 of 4 imported with 1 blank, and Surname matches no field,
            ' so no last name is stored.
            Dim file As String = Csv(ui, "First Name,Surname,Company,Mobile", "Joan,Clarke,Bletchley,07000", ",,,", "Tim,Berners-Lee,CERN,", "Alan")
            Dim maps() As String = Nothing, first() As String = Nothing, second() As String = Nothing
            ui.AnswerFile("Select file to import", file)
            ' The last argument holds the handler back until the form has built its combo boxes.
            ui.Answer("Import from Comma", Sub(f)
                                               Dim import As frmImport = CType(f, frmImport)
                                               maps = Mapped(import)
                                               first = Preview(import)
                                               ' Next, next, previous leaves the preview on the
                                               ' second data row, the blank one, so second is four
                                               ' empty strings.
                                               import.btnNext.PerformClick()
                                               import.btnNext.PerformClick()
                                               import.btnPrevious.PerformClick()
                                               second = Preview(import)
                                               import.btnImport.PerformClick()
                                           End Sub, Function(f) CType(f, frmImport).tlp.Controls.OfType(Of ComboBox).Any())
            ui.Answer("Confirm Data Import", DialogResult.Yes)
            ui.Answer("Import Successful", DialogResult.OK)
            ui.Answer("BraviVik: Menu", Sub(f)
                                            CType(f, frmMenu).btnImport.PerformClick()
                                            f.Close()
                                        End Sub)
            main.btnMenu.PerformClick()
            Ui.Pump()

            Assert.Equal({"CFirstName", "", "CCompany", "CMobileNo"}, maps)
            Assert.Equal({"Joan", "Clarke", "Bletchley", "07000"}, first)
            Assert.Equal({"", "", "", ""}, second)
            Assert.Contains("3 of 4 data records imported successfully with 1 blank records", ui.Seen)
            Assert.Equal("07000", Ui.Query(db, "SELECT CMobileNo FROM Contacts WHERE CFirstName = 'Joan'"))
            Assert.Equal(0L, Ui.Query(db, "SELECT COUNT(*) FROM Contacts WHERE CLastName IS NOT NULL AND CLastName <> ''"))
            Assert.Equal(3L, Ui.Query(db, "SELECT COUNT(*) FROM Notes WHERE NDetail = 'Contact record imported'"))
            ' Ada was inserted before the start, so the list holds her plus the three imported
            ' names.
            Assert.Equal({"Ada", "Alan", "Joan", "Tim"}, Ui.Texts(main.lvContacts, 1))
        End Using
    End Sub

    <Fact>
    Public Sub HeadingsMapExactlyOrByACloseMatchAndTheProgramsOwnExportMapsBack()
        Using ui As New Ui
            Dim db As String = Nothing
            Dim import As frmImport = OpenImport(ui, Csv(ui, ExportHeader, "a"), db)
            Assert.Equal({"CFirstName", "CLastName", "CCompany", "CJobTitle", "C1stBusinessEmail", "CWebPage", "C1stBusinessTel", "CMobileNo", "CFaxNo",
                          "CBusinessAddress1", "CBusinessAddress2", "CBusinessAddress3", "", "", "", "CBusinessPostcode", "CHomeEmail", "CHomeTel",
                          "CUser1", "CUser2", "CUser3", "CNotes", ""}, Mapped(import))
        End Using
        Using ui As New Ui
            Dim db As String = Nothing
            ' Headings that are not exact field names still map: E-mail Address and Business
            ' Street by a close match, Birthday and Team through the names OpenImport passes in.
            Dim import As frmImport = OpenImport(ui, Csv(ui, "E-mail Address,Business Street,Birthday,Team", "a,b,c,d"), db)
            Assert.Equal({"C1stBusinessEmail", "CBusinessAddress1", "CUser1", "CUser2"}, Mapped(import))
        End Using
    End Sub

    <Fact>
    Public Sub ImportRefusesNoMappingAndAFieldMappedTwice()
        Using ui As New Ui
            Dim db As String = Nothing
            ' Neither heading matches a field, so every combo starts unmapped and Import stops at
            ' a prompt.
            Dim import As frmImport = OpenImport(ui, Csv(ui, "Colour,Size", "red,big"), db)
            ui.Answer("Please map an import field", DialogResult.OK)
            import.btnImport.PerformClick()
            Assert.Contains("Please map an import field", ui.Seen)

            Dim combos() As ComboBox = import.tlp.Controls.OfType(Of ComboBox)().ToArray()
            ' Index 3 in both combos maps two columns to one field, which is refused before any
            ' confirmation or insert.
            combos(0).SelectedIndex = 3
            combos(1).SelectedIndex = 3
            ui.Answer("Invalid mappings", DialogResult.OK)
            import.btnImport.PerformClick()
            Assert.Contains("Invalid mappings", ui.Seen)
            Assert.DoesNotContain("Confirm Data Import", ui.Seen)
            Assert.Equal(0L, Ui.Query(db, "SELECT COUNT(*) FROM Contacts"))
        End Using
    End Sub

    <Fact>
    Public Sub RejectedRowsAreCountedAndSavedToAFile()
        Using ui As New Ui
            Dim db As String = Nothing
            ' Four data rows, Joan, Reject, a blank row and Tim, giving 2 imported, 1 blank and 1
            ' rejected.
            Dim import As frmImport = OpenImport(ui, Csv(ui, "First Name,Last Name", "Joan,Clarke", "Reject,Me", ",", "Tim,Lee"), db)
            ' Makes the insert of the Reject row fail during the import; the trigger is added
            ' after the form has read the file but before Import is pressed.
            Ui.Query(db, "CREATE TRIGGER refuse BEFORE INSERT ON Contacts WHEN NEW.CFirstName = 'Reject' BEGIN SELECT RAISE(ABORT, 'refused'); END")
            Dim rejects As String = Path.Combine(ui.Folder, "rejects.csv")
            ui.Answer("Confirm Data Import", DialogResult.Yes)
            ui.Answer("With 1 Rejections", DialogResult.Yes)
            ui.AnswerFile("Export rejected import records", rejects)
            import.btnImport.PerformClick()
            Ui.Pump()
            Assert.Contains(ui.Seen, Function(t) t.StartsWith("2 of 4 data records imported successfully with 1 blank records. However 1 record(s) was rejected."))
            ' The rejects file repeats the header line and writes the refused row with each value
            ' quoted.
            Assert.Equal({"First Name,Last Name", """Reject"",""Me"""}, File.ReadAllLines(rejects))
            Assert.Equal(2L, Ui.Query(db, "SELECT COUNT(*) FROM Contacts"))
            Assert.True(import.IsDisposed)
        End Using
    End Sub

End Class
