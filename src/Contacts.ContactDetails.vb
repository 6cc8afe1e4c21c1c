' Shows and edits one contact on the Contacts form. A selection in the contact list loads that
' record's fields, notes and documents into the detail controls, and TxtChanged sets ChangeMade so
' that moving to another contact or opening the menu first offers to save. Saving goes through
' UpdateContact, which splits the multi-line business address into six columns and writes an
' automatic note through AddNote. Shared state is ContactID, ChangeMade, the sort fields and the
' connection cnn1, which some methods open and close themselves and others through DBOpen and
' DBClose.
Imports System.Data.OleDb
Imports Telerik.WinControls
Imports Telerik.WinControls.UI

Partial Public Class Contacts
  Inherits Telerik.WinControls.UI.RadForm

#Region "Contact detail handling"

  ''' <summary>
  ''' Empties only the displayed list; the stored notes are untouched.
  ''' </summary>
  Public Sub ClearNotes()
    lvNotes.Items.Clear()
  End Sub


  ''' <summary>
  ''' Detail that trims to empty adds nothing; otherwise the note is stored for the current contact
  ''' and the list is reloaded so it shows at once.
  ''' </summary>
  Private Sub btnAddNote_Click(sender As Object, e As EventArgs) Handles btnAddNote.Click
    Dim frmNote As New frmNoteMaint
    frmNote.ShowDialog()
    If Trim(frmNote.Detail) = "" Then Exit Sub
    AddNote(ContactID, frmNote.Detail, frmNote.Priority)
    LoadNotes(ContactID)
  End Sub

  ''' <summary>
  ''' Works whether or not the caller already opened cnn1: the state is recorded on entry and the
  ''' connection is closed again only if it was closed then, so UpdateContact, which holds it open,
  ''' keeps it open.
  ''' </summary>
  Public Sub AddNote(ByVal cid As String, ByVal detail As String, ByVal priority As enumNotePriority)
    Dim cnState As System.Data.ConnectionState
    cnState = cnn1.State
    If cnn1.State = ConnectionState.Closed Then cnn1.Open()
    Dim cmd1 As New OleDbCommand
    ' Only the contact ID and priority go into the text; the other three values are positional ?
    ' parameters, so the Add calls below must keep the column order.
    cmd1.CommandText = "INSERT INTO Notes (NCID,NPriority,NDetail,NCreatedBy,NTimeCreated) VALUES (" & cid & "," & priority & ",?,?,?)"
    cmd1.Parameters.AddWithValue("@NDetail", detail)
    cmd1.Parameters.AddWithValue("@NCreatedBy", Username)
    ' Stored as text in year-month-day order, so the text sorts in time order.
    cmd1.Parameters.AddWithValue("@NTimeCreated", Date.Now.ToString("yyyy-MM-dd HH:mm:ss"))
    cmd1.Connection = cnn1
    Try
      cmd1.ExecuteNonQuery()
    Catch ex As Exception
      ' The failure is reported and not rethrown, so callers carry on as if the note were written.
      g_Error.DBErrorMsg("Unable to insert customer note record", cmd1.CommandText, ex)
    Finally
      If cnState = ConnectionState.Closed Then cnn1.Close()
    End Try
  End Sub

  Private Sub llRalroliaMe_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llRalroliaMe.LinkClicked
    Dim frm As New frmAbout()
    frm.ShowDialog()
  End Sub

  Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
    ' Clicking the picture acts as clicking the link.
    llRalroliaMe_LinkClicked(sender, Nothing)
  End Sub

  Private Sub pbMail1_Click(sender As Object, e As EventArgs) Handles pbMail1.Click
    ' The icon is shown only when this address has text (see LoadContact).
    OpenLink("mailto:" & Trim(tb1stBusinessEmail.Text))
  End Sub

  Private Sub pbMail3_Click(sender As Object, e As EventArgs) Handles pbMail3.Click
    OpenLink("mailto:" & Trim(tbHomeEmail.Text))
  End Sub

  Private Sub pbWeb_Click(sender As Object, e As EventArgs) Handles pbWeb.Click
    Dim page As String = Trim(tbWebPage.Text)
    ' A page typed without its scheme, such as www.example.com, is a web address.
    If Not page.Contains("://") Then page = "http://" & page
    OpenLink(page)
  End Sub

  Private Sub llPostcode_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles llPostcode.LinkClicked
    ' The postcode is escaped so a space or other character stays inside the query value, e.g. a
    ' space becomes %20.
    OpenLink("https://www.openstreetmap.org/search?query=" & Uri.EscapeDataString(Trim(tbBusinessPostcode.Text)))
  End Sub

  ''' <summary>
  ''' Opens a mail or web address with the program the system gives it; a failure is reported.
  ''' </summary>
  Private Sub OpenLink(ByVal target As String)
    Try
      System.Diagnostics.Process.Start(target)
    Catch ex As Exception
      ' Any exception, such as no program registered for the address, ends in this message rather
      ' than an error.
      MessageBox.Show("Unable to open " & target, "Failure to open link", MessageBoxButtons.OK)
    End Try
  End Sub

  Private Sub lvContacts_Click(sender As Object, e As EventArgs) Handles lvContacts.Click
    ' Click and key-up both route to the same check, so a mouse or keyboard selection is handled
    ' the same way.
    lvContacts_SelectionChanged()
  End Sub

  Private Sub lvContacts_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvContacts.ColumnClick
    ' The direction flips on every header click, whatever the column. m_sortdir starts as "ASC",
    ' so the first click sorts DESC.
    If m_sortdir = "DESC" Then
      m_sortdir = "ASC"
    Else
      m_sortdir = "DESC"
    End If

    ' The same column maps to a different field under each setting, e.g. under CompanyLastFirst a
    ' click on column 0 sets field 2, company.
    Dim so As enumSortOrder = My.Settings.SortOrder

    'Set the correct sort field
    Select Case so
      Case = enumSortOrder.LastFirstCompany  '=0 sort on last name, first name, company
        ' Field numbers, as in m_sortfield: 0 is first name, 1 is last name, 2 is company.
        ' Clicking any other column keeps the previous field.
        Select Case e.Column
          Case 0 : m_sortfieldNo = 1 'last name
          Case 1 : m_sortfieldNo = 0 'first name
          Case 2 : m_sortfieldNo = 2 'company
        End Select
      Case = enumSortOrder.FirstLastCompany  '=1 sort on first name, last name, company
        Select Case e.Column
          Case 0 : m_sortfieldNo = 0 'first name
          Case 1 : m_sortfieldNo = 1 'last name
          Case 2 : m_sortfieldNo = 2 'company
        End Select
      Case = enumSortOrder.CompanyLastFirst
        Select Case e.Column
          Case 0 : m_sortfieldNo = 2 'company
          Case 1 : m_sortfieldNo = 1 'last name
          Case 2 : m_sortfieldNo = 0 'first name
        End Select
      Case = enumSortOrder.CompanyFirstLast
        Select Case e.Column
          Case 0 : m_sortfieldNo = 2 'company
          Case 1 : m_sortfieldNo = 0 'first name
          Case 2 : m_sortfieldNo = 1 'last name
        End Select
    End Select

    ' Reloads with the new direction and field; a click on a column above 2 still flips the
    ' direction.
    LoadSearchContacts()
  End Sub

  Private Sub lvContacts_KeyUp(sender As Object, e As KeyEventArgs) Handles lvContacts.KeyUp
    lvContacts_SelectionChanged()
  End Sub

  Private Sub lvContacts_MouseHover(sender As Object, e As EventArgs) Handles lvContacts.MouseHover
    ' Hovering moves focus to the list, except when it is empty.
    If lvContacts.Items.Count = 0 Then Exit Sub
    lvContacts.Select()
  End Sub

  Private Sub lvContacts_Resize(sender As Object, e As EventArgs) Handles lvContacts.Resize
    ListViewResize(lvContacts, 2)
  End Sub

  ''' <summary>
  ''' Decides whether to load the selected contact, guarding unsaved edits. Reselecting the current
  ''' contact does nothing. With changes pending the user can save, after which ContactID is set to
  ''' the selection and the list reloaded; discard, after which the selection loads; or cancel,
  ''' after which the highlight goes back to the edited contact.
  ''' </summary>
  Private Sub lvContacts_SelectionChanged()
    Dim Resp As DialogResult, SelectedID As String
    If lvContacts.SelectedItems.Count = 0 Then Exit Sub
    If lvContacts.SelectedItems(0).Tag = ContactID Then Exit Sub
    If ChangeMade Then
      Resp = MessageBox.Show("You have made changes to this contact. Do you want to save the changes?", "Contact has changed", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
      If Resp = Windows.Forms.DialogResult.Yes Then
        ' The target is read before saving, since the save reloads the list and may change the
        ' selection.
        SelectedID = lvContacts.SelectedItems(0).Tag
        If Trim(tbFirstName.Text) = "" And Trim(tbLastName.Text) = "" And Trim(tbCompany.Text) = "" Then
          MessageBox.Show("Contact must have either a 'First Name', 'Last Name' or a 'Company'", "Contact incomplete", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
          ' Saving is refused; the highlight returns to the edited contact, whose edits stay
          ' pending.
          HighlightContact(ContactID)
          Exit Sub
        End If
        ' A contact without a record yet is inserted.
        If IsNumeric(ContactID) Then UpdateContact(ContactID) Else InsertContact()
        ContactID = SelectedID
        LoadSearchContacts()
      End If
      If Resp = Windows.Forms.DialogResult.Cancel Then HighlightContact(ContactID)
      If Resp = Windows.Forms.DialogResult.No Then
        ChangeMade = False
        LoadContact(lvContacts.SelectedItems(0).Tag)
      End If
    Else
      LoadContact(lvContacts.SelectedItems(0).Tag)
    End If
  End Sub

  Private Sub lvContacts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lvContacts.SelectedIndexChanged

  End Sub

  ''' <summary>
  ''' Pending edits are settled before the menu opens: Cancel or an incomplete contact stops here,
  ''' Yes saves, No discards.
  ''' </summary>
  Private Sub btnMenu_Click(sender As Object, e As EventArgs) Handles btnMenu.Click
    Dim Resp As DialogResult, OldSortOrder As enumSortOrder
    If ChangeMade Then
      Resp = MessageBox.Show("You have updated the current contact. Do you want to save the changes before exiting?", "Changes made to contact", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
      If Resp = Windows.Forms.DialogResult.Cancel Then Exit Sub
      If Resp = Windows.Forms.DialogResult.Yes Then
        If Trim(tbFirstName.Text) = "" And Trim(tbLastName.Text) = "" And Trim(tbCompany.Text) = "" Then
          MessageBox.Show("Contact must have either a 'First Name', 'Last Name' or a 'Company'", "Contact incomplete", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
          Exit Sub
        End If
        ' A contact without a record yet is inserted.
        If IsNumeric(ContactID) Then UpdateContact(ContactID) Else InsertContact()
      End If
      ' Reloading from the database drops unsaved text after No and shows the saved values after
      ' Yes.
      LoadContact(ContactID)
      ChangeMade = False
    End If

    ' Captured so the list is reloaded only when the menu changed the sort order, or when no
    ' contact is shown.
    OldSortOrder = My.Settings.SortOrder
    Dim frm As New frmMenu
    frm.ShowDialog()
    ' The menu may have selected or moved the database, and its documents with it.
    DocFolder = DBFolder & "\Files\"
    ' The menu may have renamed the user field captions.
    LoadUserFields()
    If ContactID = "" Or OldSortOrder <> My.Settings.SortOrder Then LoadSearchContacts()
  End Sub

  Private Sub tbSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
    ' Restarting the timer on each keystroke means whatever tmrSearch's Tick does runs only once
    ' typing pauses for the timer's interval.
    tmrSearch.Stop()
    tmrSearch.Start()
  End Sub

  ''' <summary>
  ''' Fills the detail controls from one Contacts row, each column trimmed; the mail and web icons
  ''' show only when their field has text. If no row matches, the controls and ContactID keep their
  ''' previous values, but the postcode link, notes and documents are still refreshed. ChangeMade is
  ''' cleared last so that any change handler run by filling the boxes does not leave the contact
  ''' marked as edited.
  ''' </summary>
  Private Sub LoadContact(ByVal cid As String)
    DBOpen("LoadContact")
    Dim cmd As New OleDbCommand
    cmd.Connection = cnn1
    cmd.CommandText = "SELECT * FROM Contacts WHERE CID = " & cid
    Dim reader As OleDbDataReader
    Try
      reader = cmd.ExecuteReader

      If reader.Read() Then
        ' ContactID is taken from the row, so it changes only when the record exists.
        ContactID = reader(reader.GetOrdinal("CID")).ToString
        tbFirstName.Text = Trim(reader(reader.GetOrdinal("CFirstName")).ToString)
        tbLastName.Text = Trim(reader(reader.GetOrdinal("CLastName")).ToString)
        tbCompany.Text = Trim(reader(reader.GetOrdinal("CCompany")).ToString)
        tbJobTitle.Text = Trim(reader(reader.GetOrdinal("CJobTitle")).ToString)
        tb1stBusinessEmail.Text = Trim(reader(reader.GetOrdinal("C1stBusinessEmail")).ToString)
        If Trim(tb1stBusinessEmail.Text) <> "" Then
          pbMail1.Show()
        Else
          pbMail1.Hide()
        End If
        tbWebPage.Text = Trim(reader(reader.GetOrdinal("CWebPage")).ToString)
        If Trim(tbWebPage.Text) <> "" Then
          pbWeb.Show()
        Else
          pbWeb.Hide()
        End If
        tb1stBusinessTel.Text = Trim(reader(reader.GetOrdinal("C1stBusinessTel")).ToString)
        tbMobileTel.Text = Trim(reader(reader.GetOrdinal("CMobileNo")).ToString)
        tbFaxNo.Text = Trim(reader(reader.GetOrdinal("CFaxNo")).ToString)
        ' The six stored address lines become one multi-line box; UpdateContact splits it back
        ' into columns.
        tbBusinessAddress.Text = FormatAddressLines(Trim(reader(reader.GetOrdinal("CBusinessAddress1")).ToString), Trim(reader(reader.GetOrdinal("CBusinessAddress2")).ToString), Trim(reader(reader.GetOrdinal("CBusinessAddress3")).ToString), Trim(reader(reader.GetOrdinal("CBusinessAddress4")).ToString), Trim(reader(reader.GetOrdinal("CBusinessAddress5")).ToString), Trim(reader(reader.GetOrdinal("CBusinessAddress6")).ToString))
        tbBusinessPostcode.Text = Trim(reader(reader.GetOrdinal("CBusinessPostcode")).ToString)
        tbHomeEmail.Text = Trim(reader(reader.GetOrdinal("CHomeEmail")).ToString)
        If Trim(tbHomeEmail.Text) <> "" Then
          pbMail3.Show()
        Else
          pbMail3.Hide()
        End If
        tbHomeTel.Text = Trim(reader(reader.GetOrdinal("CHomeTel")).ToString)

        tbUser1.Text = Trim(reader(reader.GetOrdinal("CUser1")).ToString)
        tbUser2.Text = Trim(reader(reader.GetOrdinal("CUser2")).ToString)
        tbUser3.Text = Trim(reader(reader.GetOrdinal("CUser3")).ToString)

        tbNotes.Text = Trim(reader(reader.GetOrdinal("CNotes")).ToString)
      End If

      reader.Close()

    Catch ex As Exception
      g_Error.DBErrorMsg("Failure to load contact", cmd.CommandText, ex)
    Finally
      DBClose("LoadContact")
    End Try


    ' These run even when the load failed, using whatever ContactID holds.
    ShowPostcodeLink()
    LoadNotes(ContactID)
    LoadDocuments()
    ChangeMade = False
  End Sub

  ''' <summary>
  ''' Joins the six lines with CR LF, collapses runs of line breaks and drops trailing ones, so
  ''' blank lines do not show. E.g. lines A, empty, B, empty, empty, empty join to A CRLF CRLF B
  ''' CRLF CRLF CRLF, collapse to A CRLF B CRLF, and end as A CRLF B.
  ''' </summary>
  Private Function FormatAddressLines(ByVal addr1 As String, ByVal addr2 As String, ByVal addr3 As String, ByVal addr4 As String, ByVal addr5 As String, ByVal addr6 As String) As String
    Dim addr As String = ""
    addr = Trim(addr1) + Chr(13) & Chr(10) & Trim(addr2) & Chr(13) & Chr(10) & Trim(addr3) & Chr(13) & Chr(10) & Trim(addr4) & Chr(13) & Chr(10) & Trim(addr5) & Chr(13) & Chr(10) & Trim(addr6)

    'replace possible cr+lf - cr+lf with cr+lf
    addr = addr.Replace(Chr(13) & Chr(10) & Chr(13) & Chr(10), Chr(13) & Chr(10))

    'Make sure consequtive +crlf are only shown once
    While addr.Contains(Chr(13) & Chr(10) & Chr(13) & Chr(10))
      addr = addr.Replace(Chr(13) & Chr(10) & Chr(13) & Chr(10), Chr(13) & Chr(10))
    End While

    'Remove trailing crlfs
    While addr.EndsWith(Chr(13) & Chr(10))
      ' Each pass strips one CR LF and then any spaces before it.
      addr = addr.Substring(0, addr.Length - 2)
      addr = Trim(addr)
    End While

    Return addr
  End Function

  ''' <summary>
  ''' Reads the three user field captions from the UserFields row with UFID 1; with no such row the
  ''' labels keep their current text. A field is shown only when its caption differs from the
  ''' default, e.g. a caption still reading User Field 2 keeps that label and box hidden.
  ''' </summary>
  Private Sub LoadUserFields()
    DBOpen("LoadUserFields")
    Dim cmd As New OleDbCommand
    cmd.Connection = cnn1
    cmd.CommandText = "SELECT * FROM UserFields WHERE UFID = 1"
    Try
      Dim reader As OleDbDataReader = cmd.ExecuteReader

      If reader.Read() Then
        lbUser1.Text = Trim(reader(reader.GetOrdinal("UF1")).ToString)
        lbUser2.Text = Trim(reader(reader.GetOrdinal("UF2")).ToString)
        lbUser3.Text = Trim(reader(reader.GetOrdinal("UF3")).ToString)
      End If

      reader.Close()

    Catch ex As Exception
      g_Error.DBErrorMsg("Failure to load user fields", cmd.CommandText, ex)
    Finally
      DBClose("LoadUserFields")
    End Try

    ' All six controls are hidden first so a field renamed back to its default disappears again
    ' after the menu.
    lbUser1.Hide()
    tbUser1.Hide()
    lbUser2.Hide()
    tbUser2.Hide()
    lbUser3.Hide()
    tbUser3.Hide()

    If lbUser1.Text <> "User Field 1" Then
      lbUser1.Show()
      tbUser1.Show()
    End If

    If lbUser2.Text <> "User Field 2" Then
      lbUser2.Show()
      tbUser2.Show()
    End If

    If lbUser3.Text <> "User Field 3" Then
      lbUser3.Show()
      tbUser3.Show()
    End If

  End Sub

  ''' <summary>
  ''' Any edit marks the contact as changed; the save prompts on selection change and on the menu
  ''' depend on this flag.
  ''' </summary>
  Private Sub TxtChanged(sender As Object, e As EventArgs)
    ChangeMade = True
  End Sub

  ''' <summary>
  ''' Writes the detail controls back to the row with CID = cid, then adds an automatic note and
  ''' reloads the notes and the list. The address box is split on CR LF into at most six columns;
  ''' lines past the sixth are dropped and missing ones written as empty, e.g. three lines give
  ''' UBound 2, so columns 1 to 3 get them and 4 to 6 are empty.
  ''' </summary>
  Private Sub UpdateContact(ByVal cid As String)
    Dim Haddr1 As String, Haddr2 As String, Haddr3 As String, Haddr4 As String, Haddr5 As String, Haddr6 As String

    Dim strAddressLines As String = tbBusinessAddress.Text
    ' Trailing line breaks are removed first so they do not become empty extra lines.
    While strAddressLines.EndsWith(Chr(13) & Chr(10))
      strAddressLines = strAddressLines.Substring(0, strAddressLines.Length - 2)
      strAddressLines = Trim(strAddressLines)
    End While
    Haddr1 = ""
    Haddr2 = ""
    Haddr3 = ""
    Haddr4 = ""
    Haddr5 = ""
    Haddr6 = ""
    Dim parseAddressLines As String() = strAddressLines.Split(New String() {Chr(13) & Chr(10)}, StringSplitOptions.None)
    If UBound(parseAddressLines) = 0 Then Haddr1 = parseAddressLines(0)
    If UBound(parseAddressLines) = 1 Then
      Haddr1 = parseAddressLines(0)
      Haddr2 = parseAddressLines(1)
    End If
    If UBound(parseAddressLines) = 2 Then
      Haddr1 = parseAddressLines(0)
      Haddr2 = parseAddressLines(1)
      Haddr3 = parseAddressLines(2)
    End If
    If UBound(parseAddressLines) = 3 Then
      Haddr1 = parseAddressLines(0)
      Haddr2 = parseAddressLines(1)
      Haddr3 = parseAddressLines(2)
      Haddr4 = parseAddressLines(3)
    End If
    If UBound(parseAddressLines) = 4 Then
      Haddr1 = parseAddressLines(0)
      Haddr2 = parseAddressLines(1)
      Haddr3 = parseAddressLines(2)
      Haddr4 = parseAddressLines(3)
      Haddr5 = parseAddressLines(4)
    End If
    If UBound(parseAddressLines) > 4 Then  'this should never happen, but just in case...
      Haddr1 = parseAddressLines(0)
      Haddr2 = parseAddressLines(1)
      Haddr3 = parseAddressLines(2)
      Haddr4 = parseAddressLines(3)
      Haddr5 = parseAddressLines(4)
      Haddr6 = parseAddressLines(5)
    End If

    ' Opened directly rather than through DBOpen, and closed in Finally whatever the outcome;
    ' AddNote below finds it open and leaves it so.
    cnn1.Open()
    Dim cmd2 As New OleDbCommand
    cmd2.Connection = cnn1
    Try
      ' Only cid goes into the text; the rest are positional ? parameters, and OLE DB ignores
      ' their names, so the AddWithValue calls below must stay in the order of the SET list.
      cmd2.CommandText = "UPDATE Contacts SET CFirstname = ?" & _
             ",CLastName = ?" & _
             ",CCompany = ?" & _
             ",CJobTitle = ?" & _
             ",C1stBusinessEmail = ?" & _
             ",CWebPage = ?" & _
             ",C1stBusinessTel = ?" & _
             ",CMobileNo = ?" & _
             ",CFaxNo = ?" & _
             ",CBusinessAddress1 = ?" & _
             ",CBusinessAddress2 = ?" & _
             ",CBusinessAddress3 = ?" & _
             ",CBusinessAddress4 = ?" & _
             ",CBusinessAddress5 = ?" & _
             ",CBusinessAddress6 = ?" & _
             ",CBusinessPostcode = ?" & _
             ",CHomeEmail = ?" & _
             ",CHomeTel = ?" & _
             ",CUser1 = ?" & _
             ",CUser2 = ?" & _
             ",CUser3 = ?" & _
             ",CNotes = ?" & _
             ",CUpdatedBy = ?" & _
             ",CUpdatedTime = ?" & _
             "  WHERE CID = " & cid
      cmd2.Parameters.AddWithValue("@CFirstname", tbFirstName.Text)
      cmd2.Parameters.AddWithValue("@CLastName", tbLastName.Text)
      cmd2.Parameters.AddWithValue("@CCompany", tbCompany.Text)
      cmd2.Parameters.AddWithValue("@CJobTitle", tbJobTitle.Text)
      cmd2.Parameters.AddWithValue("@C1stBusinessEmail", tb1stBusinessEmail.Text)
      cmd2.Parameters.AddWithValue("@CWebPage", tbWebPage.Text)
      cmd2.Parameters.AddWithValue("@C1stBusinessTel", tb1stBusinessTel.Text)
      cmd2.Parameters.AddWithValue("@CMobileNo", tbMobileTel.Text)
      cmd2.Parameters.AddWithValue("@CFaxNo", tbFaxNo.Text)
      cmd2.Parameters.AddWithValue("@CBusinessAddress1", Haddr1)
      cmd2.Parameters.AddWithValue("@CBusinessAddress2", Haddr2)
      cmd2.Parameters.AddWithValue("@CBusinessAddress3", Haddr3)
      cmd2.Parameters.AddWithValue("@CBusinessAddress4", Haddr4)
      cmd2.Parameters.AddWithValue("@CBusinessAddress5", Haddr5)
      cmd2.Parameters.AddWithValue("@CBusinessAddress6", Haddr6)
      cmd2.Parameters.AddWithValue("@CBusinessPostcode", tbBusinessPostcode.Text)
      cmd2.Parameters.AddWithValue("@CHomeEmail", tbHomeEmail.Text)
      cmd2.Parameters.AddWithValue("@CHomeTel", tbHomeTel.Text)
      cmd2.Parameters.AddWithValue("@CUser1", tbUser1.Text)
      cmd2.Parameters.AddWithValue("@CUser2", tbUser2.Text)
      cmd2.Parameters.AddWithValue("@CUser3", tbUser3.Text)
      cmd2.Parameters.AddWithValue("@CNotes", tbNotes.Text)
      cmd2.Parameters.AddWithValue("@CUpdatedBy", Username)
      cmd2.Parameters.AddWithValue("@CUpdatedTime", SQLNow())
      cmd2.ExecuteNonQuery()
      ' The note, status and cleared flag follow only a successful update; on a failure ChangeMade
      ' stays set.
      AddNote(cid, "Contact updated", Contacts.enumNotePriority.Normal)
      LoadNotes(cid)
      ChangeMade = False
      ssStatus.Text = "Contact has been updated"
      btnAdd.Enabled = True
    Catch ex As Exception
      g_Error.DBErrorMsg("Failure to update contact record", cmd2.CommandText, ex)
    Finally
      cnn1.Close()
    End Try
    ' Runs even after a failure, refreshing the list from whatever the table holds.
    LoadSearchContacts()
  End Sub

#End Region

End Class
