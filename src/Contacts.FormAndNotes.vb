' Runs the main contacts window. On load it restores the saved window size and place. Once the
' window is shown it finds and opens the database, then fills the contact list from the Contacts
' table, filtered by the search box. It also lists the notes of the chosen contact.
' LoadSearchContacts does nothing while m_reload is False, and Shown sets that flag only after the
' database, ContactID and user fields are ready. Window state and the last contact ID are saved
' ten seconds after start and again on close, so the next start returns to the same place.
Imports Telerik.WinControls
Imports System.Windows.Forms
Imports Telerik.WinControls.UI

Partial Public Class Contacts
    Inherits Telerik.WinControls.UI.RadForm

#Region "Declarations"

    ''' <summary>
    ''' Ties the unsaved-changes flag to the Update button's enabled state. FormClosing reads the
    ''' flag to decide whether to ask about saving, and LoadSearchContacts clears it after a contact
    ''' is loaded or the fields are emptied.
    ''' </summary>
    Public Property ChangeMade() As Boolean
        Get
            Return m_changemade
        End Get
        Set(ByVal value As Boolean)
            m_changemade = value
            btnUpdate.Enabled = value
        End Set
    End Property
#End Region

#Region "Form"
    ''' <summary>
    ''' Handles drops both on the form and on the documents list. A file drop supplies an array of
    ''' full paths, and the list is reloaded after adding so the new files appear at once.
    ''' </summary>
    Private Sub Contacts_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop, lvDocuments.DragDrop
        Dim s() As String
        s = e.Data.GetData(DataFormats.FileDrop)
        If s.Length > 0 Then
            AddDocument(s)
            LoadDocuments()
        End If
    End Sub

    ''' <summary>
    ''' Only file drops are given an effect here, matching the FileDrop data that DragDrop reads.
    ''' </summary>
    Private Sub Contacts_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter, lvDocuments.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.All
        End If
    End Sub

    ''' <summary>
    ''' Cancel in the first prompt keeps the form open and skips saving the settings. Yes with first
    ''' name, last name and company all blank does the same. Yes with data saves by update when
    ''' ContactID is numeric, otherwise by insert, and No discards the edits. In every case that
    ''' closes, the window place, size and contact ID are stored for the next start.
    ''' </summary>
    Private Sub Contacts_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        Dim result As DialogResult
        If ChangeMade Then
            result = MessageBox.Show("You have updated the current contact. Do you want to save the changes before exiting?", "Changes made to contact", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            End If
            If result = Windows.Forms.DialogResult.Yes Then
                If Trim(tbFirstName.Text) = "" And Trim(tbLastName.Text) = "" And Trim(tbCompany.Text) = "" Then
                    MessageBox.Show("Contact must have either a 'First Name', 'Last Name' or a 'Company'", "Contact incomplete", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    e.Cancel = True
                    Exit Sub
                End If
                ' A blank ContactID is not numeric, so a contact that was never stored becomes a
                ' new row.
                If IsNumeric(ContactID) Then UpdateContact(ContactID) Else InsertContact()
            End If
        End If
        My.Settings.FormLocation = Me.Location
        My.Settings.FormSize = Me.Size
        My.Settings.LastContactID = ContactID
        My.Settings.Save()
    End Sub

    Private Sub Contacts_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' The registration dialog is modal, so the rest of the layout set-up waits until it is
        ' closed.
        Dim x As New frmRegister("BraviVik")
        x.ShowDialog()

        lbUser1.Hide() : tbUser1.Hide()
        lbUser2.Hide() : tbUser2.Hide()
        lbUser3.Hide() : tbUser3.Hide()

        lvDocuments.View = My.Settings.DocumentView

        Dim wid, hgt, left, top As Integer
        left = My.Settings.FormLocation.X : top = My.Settings.FormLocation.Y
        hgt = My.Settings.FormSize.Height : wid = My.Settings.FormSize.Width
        ' Both settings at zero means nothing was ever saved, so the window is centred at 1024
        ' wide and at most 700 high. Example: a 1920x1040 working area gives hgt 1010, capped to
        ' 700, then left (1920-1024)/2 = 448 and top (1040-700)/2 = 170.
        If My.Settings.FormSize = New Size(0, 0) And My.Settings.FormLocation = New Point(0, 0) Then
            wid = My.Computer.Screen.WorkingArea.Width - 50
            wid = 1024
            hgt = My.Computer.Screen.WorkingArea.Height - 30
            If hgt > 700 Then hgt = 700
            left = ((My.Computer.Screen.WorkingArea.Width - wid) / 2)
            top = ((My.Computer.Screen.WorkingArea.Height - hgt) / 2)
        End If
        ' A saved size larger than the current working area, such as after moving to a smaller
        ' screen, is replaced by the same centred default.
        If My.Settings.FormSize.Width > My.Computer.Screen.WorkingArea.Width Or My.Settings.FormSize.Height > My.Computer.Screen.WorkingArea.Height Then
            wid = My.Computer.Screen.WorkingArea.Width - 30
            wid = 1024
            hgt = My.Computer.Screen.WorkingArea.Height - 30
            If hgt > 700 Then hgt = 700
            left = ((My.Computer.Screen.WorkingArea.Width - wid) / 2)
            top = ((My.Computer.Screen.WorkingArea.Height - hgt) / 2)
        End If
        Me.Size = New Size(wid, hgt)
        Me.Location = New Point(left, top)
        ' The place is set here, so the start position must not move the window again once loaded.
        Me.StartPosition = FormStartPosition.Manual

        ssStatus.Text = ""

        'set up textbox changed events
        Dim cntrl As Control
        ' Only the form's direct child controls are walked, so a tb-named box inside a container
        ' gets no handler from this loop.
        For Each cntrl In Me.Controls
            If Not cntrl.Name.StartsWith("tb") Then Continue For
            AddHandler cntrl.TextChanged, AddressOf TxtChanged
        Next

        ' SortOrder is cast to enumSortOrder in LoadSearchContacts, so a non-numeric stored value
        ' is reset to 0 and saved first.
        If Not IsNumeric(My.Settings.SortOrder) Then
            My.Settings.SortOrder = 0
            My.Settings.Save()
        End If


    End Sub

    ''' <summary>
    ''' Database work waits until the window is first shown, and DoEvents lets it paint before that
    ''' work starts. If no database location is found, declining to choose one, or a failed choice,
    ''' ends the application.
    ''' </summary>
    Private Sub Contacts_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Application.DoEvents()
        g_strDBLocation = GetDBLocation()

        If g_strDBLocation = "" Then
            Dim result As System.Windows.Forms.DialogResult
            result = MessageBox.Show("Unable to locate database: " & _
                   vbNewLine & vbNewLine & "Would you like to select your database?", _
                   "Database not found", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = Windows.Forms.DialogResult.No Then
                Application.Exit()
                Exit Sub
            End If

            If ChangeDatabase() = False Then
                Application.Exit()
                Exit Sub
            End If
        Else
            ' A found location gets its connection here, while a chosen file gets its connection
            ' inside ChangeDatabase.
            cnn1 = New OleDb.OleDbConnection( _
                "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                "Data Source=" & _
                g_strDBLocation & _
                ";User Id=;Password=;")
        End If
        ' Set once the database is known, a first start's choice included.
        DocFolder = DBFolder & "\Files\"

        Dim sVersion As String = DBGetVersionNo()
        ' Versions "999" and "1" pass silently. Any other value asks whether to carry on, and No
        ' closes the form, which runs FormClosing.
        If sVersion = "999" Or sVersion = "1" Then
        Else
            If MessageBox.Show("Invalid database version. Please email support@vendor.example detailing database version: " & _
                          sVersion & vbNewLine & vbNewLine & "Do you want to continue anyway?", "Invalid database version", _
                          MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) _
                          = Windows.Forms.DialogResult.No Then
                Me.Close()
                Exit Sub
            End If
        End If

        ' The last contact is reused only while its CID still has a row. Otherwise ContactID is
        ' blank, and HighlightContact later falls back to the first entry in the list.
        If IsNumeric(My.Settings.LastContactID) Then
            If DBRecordExists("Contacts", "CID=" & My.Settings.LastContactID, "") Then
                ContactID = My.Settings.LastContactID
            Else
                ContactID = ""
            End If
        Else
            ContactID = ""
        End If

        ' Setting TopMost and then clearing it brings the window to the front once without keeping
        ' it above other windows.
        Me.Visible = True
        Me.TopMost = True
        Me.Select()
        Me.TopMost = False

        LoadUserFields()
        ' Setting the flag here lets the LoadSearchContacts call below go ahead, now that the
        ' database, ContactID and user fields are in place.
        m_reload = True

        Me.txtSearch.Focus()
        LoadSearchContacts()
        ListViewResize(lvContacts, enumSortColumn.firstname)
        ListViewResize(lvNotes, -1)
        tmrUpdateStartup.Start()
    End Sub

    ''' <summary>
    ''' Returns False, leaving DBName, DBFolder and cnn1 unchanged, when no file is chosen, the file is
    ''' missing or its version is not "1". On success the path is written to BraviVik.cfg, overwriting
    ''' it, and ContactID is cleared.
    ''' </summary>
    Private Function ChangeDatabase() As Boolean
        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName = "" Then
            ssStatus.Text = "Database not changed"
            ChangeDatabase = False
            Exit Function
        End If
        If My.Computer.FileSystem.FileExists(OpenFileDialog1.FileName) = False Then
            MessageBox.Show("Filename: " & OpenFileDialog1.FileName & " does not exist", "File does not exist", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ssStatus.Text = "Database not changed"
            ChangeDatabase = False
            Exit Function
        End If

        ' cnn1, DBName and DBFolder are replaced before the version check, so the old values are
        ' kept to put back if that check fails.
        Dim tmpDB As String = DBName
        Dim tmpDBFolder As String = DBFolder
        Dim tmpConnection As OleDb.OleDbConnection = cnn1
        DBName = OpenFileDialog1.FileName
        DBFolder = My.Computer.FileSystem.GetParentPath(DBName)
        cnn1 = New OleDb.OleDbConnection( _
               "Provider=Microsoft.Jet.OLEDB.4.0;" & _
               "Data Source=" & _
               DBName & _
               ";User Id=;Password=;")

        If DBGetVersionNo() <> "1" Then
            MessageBox.Show("Database in not compatible with this version of 'SelveRix-Contacts'", "Invalid database", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ssStatus.Text = "Database not changed"
            DBName = tmpDB
            DBFolder = tmpDBFolder
            cnn1 = tmpConnection
            ChangeDatabase = False
            Exit Function
        End If

        My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\BraviVik.cfg", DBName, False)
        ContactID = ""

        ChangeDatabase = True
    End Function

    ''' <summary>
    ''' Runs once, ten seconds after the window is shown, and saves what FormClosing saves, so the
    ''' next start comes back here even when this run does not close normally.
    ''' </summary>
    Private Sub tmrUpdateStartup_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrUpdateStartup.Tick
        ' Stopping first makes the timer fire just once per start.
        tmrUpdateStartup.Stop()
        My.Settings.FormLocation = Me.Location
        My.Settings.FormSize = Me.Size
        My.Settings.LastContactID = ContactID
        My.Settings.Save()
    End Sub

    Private Sub tmrSearch_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSearch.Tick
        ' Stopping first means each start of the timer leads to exactly one reload.
        tmrSearch.Stop()
        LoadSearchContacts()
    End Sub

    ''' <summary>
    ''' Rebuilds the contact list. Columns are laid out for the saved sort order, and every Contacts
    ''' row is read by the current sort field and direction. A row is kept when the search text
    ''' appears, ignoring case, in its first name, last name or company. Afterwards the current
    ''' contact is selected and loaded. If the table is empty, all tb fields are cleared and the
    ''' user is told how to add a contact.
    ''' </summary>
    Private Sub LoadSearchContacts()
        If m_reload = False Then
            Exit Sub
        End If


        lvContacts.Items.Clear()
        lvContacts.Columns.Clear()

        Dim sortorder As enumSortOrder
        sortorder = My.Settings.SortOrder
        ' The column order here and the cell order in the row loop follow the same cases and must
        ' stay in step. Example: with CompanyLastFirst, a row for first Ann, last Lee, company
        ' Shop shows Shop | Lee | Ann.
        Select Case sortorder
            Case enumSortOrder.LastFirstCompany
                lvContacts.Columns.Add("Last Name", 100, HorizontalAlignment.Left)
                lvContacts.Columns.Add("First Name", 100, HorizontalAlignment.Left)
                lvContacts.Columns.Add("Company", 110, HorizontalAlignment.Left)
            Case enumSortOrder.FirstLastCompany
                lvContacts.Columns.Add("First Name", 100, HorizontalAlignment.Left)
                lvContacts.Columns.Add("Last Name", 100, HorizontalAlignment.Left)
                lvContacts.Columns.Add("Company", 110, HorizontalAlignment.Left)
            Case enumSortOrder.CompanyLastFirst
                lvContacts.Columns.Add("Company", 110, HorizontalAlignment.Left)
                lvContacts.Columns.Add("Last Name", 100, HorizontalAlignment.Left)
                lvContacts.Columns.Add("First Name", 100, HorizontalAlignment.Left)
            Case enumSortOrder.CompanyFirstLast
                lvContacts.Columns.Add("Company", 110, HorizontalAlignment.Left)
                lvContacts.Columns.Add("First Name", 100, HorizontalAlignment.Left)
                lvContacts.Columns.Add("Last Name", 100, HorizontalAlignment.Left)
        End Select

        lvNotes.Items.Clear()

        DBOpen("LoadSearchContacts")
        Dim query As New OleDb.OleDbCommand
        query.Connection = cnn1

        query.CommandText = "SELECT * FROM Contacts ORDER BY " & m_sortfield(m_sortfieldNo) & " " & m_sortdir

        Dim result As OleDb.OleDbDataReader
        Try
            result = query.ExecuteReader
            Dim firstname, lastname, company As String
            While result.Read

                Dim lvwx2 As New ListViewItem
                ' The tag holds CID as a string. HighlightContact matches rows on it, and the
                ' fallback selection copies it into ContactID.
                lvwx2.Tag = result(result.GetOrdinal("CID")).ToString

                firstname = Trim(result(result.GetOrdinal("CFirstName")).ToString)
                lastname = Trim(result(result.GetOrdinal("CLastName")).ToString)
                company = Trim(result(result.GetOrdinal("CCompany")).ToString)
                Select Case sortorder
                    Case enumSortOrder.LastFirstCompany
                        lvwx2.Text = lastname
                        lvwx2.SubItems.Add(firstname)
                        lvwx2.SubItems.Add(company)
                    Case enumSortOrder.FirstLastCompany
                        lvwx2.Text = firstname
                        lvwx2.SubItems.Add(lastname)
                        lvwx2.SubItems.Add(company)
                    Case enumSortOrder.CompanyLastFirst
                        lvwx2.Text = company
                        lvwx2.SubItems.Add(lastname)
                        lvwx2.SubItems.Add(firstname)
                    Case enumSortOrder.CompanyFirstLast
                        lvwx2.Text = company
                        lvwx2.SubItems.Add(firstname)
                        lvwx2.SubItems.Add(lastname)
                End Select

                ' The match is a case-insensitive substring test. For example, the search "le"
                ' keeps a last name "Lee" and also a company "Castle".
                If Not txtSearch.Text = "" Then
                    If firstname.ToUpper.Contains(txtSearch.Text.ToUpper) Or _
                       lastname.ToUpper.Contains(txtSearch.Text.ToUpper) Or _
                       company.ToUpper.Contains(txtSearch.Text.ToUpper) Then
                        lvContacts.Items.Add(lvwx2)
                    Else
                    End If
                Else
                    lvContacts.Items.Add(lvwx2)
                End If
            End While

            result.Close()
        Catch ex As Exception
            g_Error.DBErrorMsg("Failure to get list contacts for search", query.CommandText, ex)
        Finally
            DBClose("LoadSearchContacts")
        End Try

        ' The row count of the whole table, not of the filtered list, decides this branch. A
        ' search with no matches therefore still selects and loads a contact.
        If DBCountRecords("Contacts", "") > 0 Then
            btnAddNote.Enabled = True
            HighlightContact(ContactID)
            LoadContact(ContactID)
            ChangeMade = False
        Else
            Dim ctrl As Control
            ' As in Load, only the form's direct tb-named controls are cleared.
            For Each ctrl In Me.Controls
                If Not ctrl.Name.StartsWith("tb") Then Continue For
                ctrl.Text = ""
            Next
            ChangeMade = False
            btnAddNote.Enabled = False
            btnAdd.Enabled = False
            MessageBox.Show("To add a contact, fill in the details and then click 'Update'", "Add a contact", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            tbFirstName.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Selects the row whose tag equals cid and scrolls it into view. If no row ends up selected,
    ''' the first row is selected and ContactID becomes its CID. A blank or non-numeric cid goes
    ''' straight to that fallback, and an empty list leaves ContactID unchanged.
    ''' </summary>
    Private Sub HighlightContact(ByVal cid As String)
        If IsNumeric(cid) Then
            For Each lvwx2 As ListViewItem In lvContacts.Items
                If lvwx2.Tag = cid Then
                    lvwx2.Selected = True
                    lvwx2.EnsureVisible()
                    Exit For
                End If
            Next
        End If
        If lvContacts.Items.Count > 0 Then
            If lvContacts.SelectedItems.Count = 0 Then
                lvContacts.Items(0).Selected = True
                ContactID = lvContacts.SelectedItems(0).Tag
            End If
        End If
    End Sub
#End Region

#Region "Notes"
    ''' <summary>
    ''' Shows the full note text, which the list row has flattened to one line, together with the
    ''' creation time held in the structTAG that LoadNotes stored.
    ''' </summary>
    Private Sub lvNotes_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvNotes.DoubleClick
        If lvNotes.SelectedItems.Count = 0 Then Exit Sub
        Dim tmp As structTAG = lvNotes.SelectedItems(0).Tag
        Dim s As String
        s = "Note created on " & tmp.timecreated & vbCrLf & vbCrLf & tmp.details
        MessageBox.Show(s, "Note details", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub

    Private Sub lvNotes_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvNotes.MouseHover
        ' Hovering moves focus to the notes list only when it has items.
        If lvNotes.Items.Count = 0 Then Exit Sub
        lvNotes.Select()
    End Sub

    Private Sub lvNotes_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvNotes.Resize
        If Me.lvNotes.Visible = True Then
            ListViewResize(lvNotes, -1)
        End If

    End Sub

    Private Sub lvNotes_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvNotes.SelectedIndexChanged
    End Sub

    ''' <summary>
    ''' The first click creates the comparer, and later clicks reuse it. Column 0 holds the
    ''' formatted creation time and is compared as dates, while other columns compare as strings.
    ''' Example: clicks on columns 1, 1 and 0 give detail ascending, then detail descending, then
    ''' date ascending.
    ''' </summary>
    Private Sub lvNotes_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvNotes.ColumnClick
        ' Figure out the new sorting order.
        Dim new_sorter As ListViewItemComparer = TryCast(lvNotes.ListViewItemSorter, ListViewItemComparer)

        If new_sorter Is Nothing Then
            ' No column is currently being sorted.
            ' Sort ascending.
            new_sorter = New ListViewItemComparer(e.Column)
            Select Case e.Column
                Case 0 'datetime
                    new_sorter.ColumnType = ListViewItemComparer.enumColumnType.dates
                Case Else
                    new_sorter.ColumnType = ListViewItemComparer.enumColumnType.strings
            End Select

            lvNotes.ListViewItemSorter = new_sorter
        Else
            Select Case e.Column
                Case 0 'datetime
                    new_sorter.ColumnType = ListViewItemComparer.enumColumnType.dates
                Case Else
                    new_sorter.ColumnType = ListViewItemComparer.enumColumnType.strings
            End Select

            If new_sorter.Column = e.Column Then
                ' Same column. Switch the sort order.
                new_sorter.Descending = Not new_sorter.Descending
            Else
                ' New column. Sort ascending.
                new_sorter.Column = e.Column
                new_sorter.Descending = False
            End If
        End If

        lvNotes.Sort()
    End Sub


    ''' <summary>
    ''' Fills the notes list for one contact, newest first, from the Notes rows whose NCID matches.
    ''' Val turns a blank or non-numeric CID into 0.
    ''' </summary>
    Public Sub LoadNotes(ByVal CID As String)
        Dim lvwx As ListViewItem

        lvNotes.Items.Clear()


        DBOpen("LoadNotes")
        Dim query As New OleDb.OleDbCommand
        query.Connection = cnn1


        query.CommandText = "SELECT * FROM Notes " & _
           "WHERE NCID = ?" & _
           " ORDER BY NTimeCreated DESC"
        ' OleDb binds parameters by position to each ?, so the name given here does not matter,
        ' but the order does.
        query.Parameters.AddWithValue("@NCID", Val(CID))

        Dim result As OleDb.OleDbDataReader
        Try
            result = query.ExecuteReader
            While result.Read
                Dim tag As New structTAG
                lvwx = New ListViewItem

                ' High-priority notes are drawn in green and highest in red, while low and medium
                ' keep the default colour.
                Dim tstPriority As enumNotePriority = result(result.GetOrdinal("NPriority"))
                Select Case tstPriority
                    Case enumNotePriority.low
                    Case enumNotePriority.medium
                        'do nothing
                    Case enumNotePriority.high
                        lvwx.ForeColor = Color.Green
                    Case enumNotePriority.highest
                        lvwx.ForeColor = Color.Red
                End Select
                ' The list cell uses the pattern dd-MMM-yy HH:mm. The tag keeps the date and the
                ' time joined by " at " for the double-click box.
                Dim tmpTIMECREATED As Date = CDate(result(result.GetOrdinal("NTimeCreated")).ToString)
                lvwx.Text = tmpTIMECREATED.ToString("dd-MMM-yy HH:mm")
                Dim notedetail As String = result(result.GetOrdinal("NDetail")).ToString
                ' CR-LF pairs become spaces so each note fits on one list row. The tag keeps the
                ' original text for the detail view.
                notedetail = notedetail.Replace(vbCrLf, " ")
                lvwx.SubItems.Add(notedetail)
                tag.cnid = result(result.GetOrdinal("NID")).ToString
                tag.createdby = result(result.GetOrdinal("NCreatedBy")).ToString
                tag.timecreated = tmpTIMECREATED.ToString("dd-MMM-yy") & " at " & tmpTIMECREATED.ToString("HH:mm")
                tag.priority = tstPriority.ToString
                tag.details = result(result.GetOrdinal("NDetail")).ToString
                lvwx.Tag = tag
                Me.lvNotes.Items.Add(lvwx)
            End While
            result.Close()
        Catch ex As Exception
            g_Error.DBErrorMsg("Failure to get notes record", query.CommandText, ex)
        Finally
            DBClose("LoadNotes")
        End Try

    End Sub
#End Region

End Class
