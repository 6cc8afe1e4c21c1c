Public Class StartTests

    <Fact>
    Public Sub StartOpensTheDatabaseThatTheCfgNames()
        Using ui As New Ui
            Dim db As String = ui.NewDatabase()
            Ui.Query(db, "INSERT INTO Contacts (CFirstName, CLastName) VALUES ('Ada', 'Lovelace')")
            Dim main As Contacts = ui.Start(db)
            Assert.Contains("BraviVik registration", ui.Seen)
            Assert.Equal(1, main.lvContacts.Items.Count)
            Assert.Equal("Ada", main.tbFirstName.Text)
        End Using
    End Sub

End Class
