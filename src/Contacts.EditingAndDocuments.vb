' Backs a contact form that inserts, updates, clears and deletes contact records and manages
' documents kept for each contact on disk. ContactID is the state the two halves share: an empty
' or non-numeric value means a new contact not yet saved, and a numeric value chooses both the
' database record and the folder DocFolder\ContactID\ that holds its documents. ChangeMade tracks
' unsaved edits and is cleared after a successful insert or when the form is blanked. Document
' actions copy, list, open or delete files in that folder, then report the affected file names
' through the Files_Added, Files_Found, Files_Opened and Files_Deleted events.
Imports System.Runtime.InteropServices
Imports Telerik.WinControls.UI

Partial Public Class Contacts
    Inherits RadForm

    ''' <summary>
    ''' Splits the multi-line business address into six columns and writes a new row, then reads
    ''' back the new CID into ContactID so later saves take the update path.
    ''' </summary>
    Private Sub InsertContact()

        Dim str_Address As String = tbBusinessAddress.Text

        ' Each pass strips one trailing CRLF and then surrounding spaces (VB Trim removes spaces
        ' only), so "1 High St\r\nTown  \r\n\r\n" ends as "1 High St\r\nTown" and the split gives
        ' no empty last lines.
        While str_Address.EndsWith(vbCrLf)

            'Knock off the last vbcrfl to properly extract
            str_Address = str_Address.Substring(0, str_Address.Length - 2)
            str_Address = Trim(str_Address)

        End While

        'Split the text in the ADDRESS box into lines
        Dim Address(), txtAddress1, txtAddress2, txtAddress3, txtAddress4, txtAddress5, txtAddress6 As String

        txtAddress1 = "" : txtAddress2 = "" : txtAddress3 = "" : txtAddress4 = "" : txtAddress5 = "" : txtAddress6 = ""
        ' Empty text still splits into one element, so UBound is 0 and only txtAddress1 is set, to
        ' "". With seven or more lines, the lines after the sixth are dropped.
        Address = str_Address.Split(New String() {vbCrLf}, StringSplitOptions.None)

        'Put each vbcrlf delimited line into separate addressline variables
        If UBound(Address) = 0 Then txtAddress1 = Address(0)
        ' Example: the two-line address above gives UBound 1, so txtAddress1 = "1 High St",
        ' txtAddress2 = "Town", and the other four stay "" as initialised on the line before the
        ' split.
        If UBound(Address) = 1 Then txtAddress1 = Address(0) : txtAddress2 = Address(1)
        If UBound(Address) = 2 Then txtAddress1 = Address(0) : txtAddress2 = Address(1) : txtAddress3 = Address(2)
        If UBound(Address) = 3 Then txtAddress1 = Address(0) : txtAddress2 = Address(1) : txtAddress3 = Address(2) : txtAddress4 = Address(3)
        If UBound(Address) = 4 Then txtAddress1 = Address(0) : txtAddress2 = Address(1) : txtAddress3 = Address(2) : txtAddress4 = Address(3) : txtAddress5 = Address(4)
        If UBound(Address) > 4 Then txtAddress1 = Address(0) : txtAddress2 = Address(1) : txtAddress3 = Address(2) : txtAddress4 = Address(3) : txtAddress5 = Address(4) : txtAddress6 = Address(5)

        cnn1.Open()

        'Insert the changes into the database
        Dim cmdInsert As New OleDb.OleDbCommand
        cmdInsert.Connection = cnn1
        Try
            ' OleDb binds "?" placeholders by position, not by name, so the 23 parameters below
            ' must be added in exactly the column order listed here; CCreatedTime is the one value
            ' concatenated into the SQL text.
            cmdInsert.CommandText = "INSERT INTO Contacts (CFirstname,CLastName,CCompany,CJobTitle,C1stBusinessEmail,CWebPage,C1stBusinessTel,CMobileNo,CFaxNo,CBusinessAddress1,CBusinessAddress2,CBusinessAddress3,CBusinessAddress4,CBusinessAddress5,CBusinessAddress6,CBusinessPostcode,CHomeEmail,CHomeTel,CUser1,CUser2,CUser3,CNotes,CCreatedBy,CCreatedTime) VALUES (" & _
                "?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,'" & _
                SQLNow() & "')"

            cmdInsert.Parameters.AddWithValue("@CFirstname", tbFirstName.Text)
            cmdInsert.Parameters.AddWithValue("@CLastName", tbLastName.Text)
            cmdInsert.Parameters.AddWithValue("@CCompany", tbCompany.Text)
            cmdInsert.Parameters.AddWithValue("@CJobTitle", tbJobTitle.Text)
            cmdInsert.Parameters.AddWithValue("@C1stBusinessEmail", tb1stBusinessEmail.Text)
            cmdInsert.Parameters.AddWithValue("@CWebPage", tbWebPage.Text)
            cmdInsert.Parameters.AddWithValue("@C1stBusinessTel", tb1stBusinessTel.Text)
            cmdInsert.Parameters.AddWithValue("@CMobileNo", tbMobileTel.Text)
            cmdInsert.Parameters.AddWithValue("@CFaxNo", tbFaxNo.Text)
            cmdInsert.Parameters.AddWithValue("@CBusinessAddress1", txtAddress1)
            cmdInsert.Parameters.AddWithValue("@CBusinessAddress2", txtAddress2)
            cmdInsert.Parameters.AddWithValue("@CBusinessAddress3", txtAddress3)
            cmdInsert.Parameters.AddWithValue("@CBusinessAddress4", txtAddress4)
            cmdInsert.Parameters.AddWithValue("@CBusinessAddress5", txtAddress5)
            cmdInsert.Parameters.AddWithValue("@CBusinessAddress6", txtAddress6)
            cmdInsert.Parameters.AddWithValue("@CBusinessPostcode", tbBusinessPostcode.Text)
            cmdInsert.Parameters.AddWithValue("@CHomeEmail", tbHomeEmail.Text)
            cmdInsert.Parameters.AddWithValue("@CHomeTel", tbHomeTel.Text)
            cmdInsert.Parameters.AddWithValue("@CUser1", tbUser1.Text)
            cmdInsert.Parameters.AddWithValue("@CUser2", tbUser2.Text)
            cmdInsert.Parameters.AddWithValue("@CUser3", tbUser3.Text)
            cmdInsert.Parameters.AddWithValue("@CNotes", tbNotes.Text)
            ' A Nothing Username is stored as an empty string.
            cmdInsert.Parameters.AddWithValue("@CCreatedBy", If(Username, ""))

            cmdInsert.ExecuteNonQuery()

        Catch ex As Exception
            g_Error.DBErrorMsg("Failure to insert contact record", cmdInsert.CommandText, ex)
            ' Nothing was saved, so the edits stay flagged as unsaved.
            Exit Sub
        Finally
            ' Runs on both the success path and the Exit Sub in the Catch, so the connection is
            ' never left open after the command runs.
            cnn1.Close()
        End Try

        'Get the new record ID back
        ContactID = DBGetLastInsertedRecordID("Contacts", "CCreatedBy", "CID")


        'Now we have the ID of the contact need to add the user notes record
        AddNote(ContactID, "Contact created", enumNotePriority.Normal)

        ' Reached only if the insert succeeded, after the creation note is logged against the new
        ' ID.
        ChangeMade = False

        'Let the user know the record has been added
        ssStatus.Text = "Contact has been updated"
        Me.btnAdd.Enabled = True
        LoadSearchContacts()

    End Sub

    ''' <summary>
    ''' Saving needs at least one of first name, last name or company to be non-blank after
    ''' trimming; an existing numeric ContactID updates that record, anything else inserts a new
    ''' one.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click

        'Check fields have a FO/L/N or company
        If Trim(tbFirstName.Text) = "" And Trim(tbLastName.Text) = "" And Trim(tbCompany.Text) = "" Then
            MessageBox.Show("Contact must have either a 'First Name', 'Last Name' or a 'Company'", "Contact incomplete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        If IsNumeric(ContactID) Then
            UpdateContact(ContactID)
        Else
            InsertContact()
        End If

    End Sub

    ''' <summary>
    ''' Blanks the form for a new contact, first offering to save pending edits. Cancel, or Yes with
    ''' no name or company, leaves the current contact shown and unchanged.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click

        If ChangeMade = True Then
            Dim result As DialogResult
            result = MessageBox.Show("You have made changes to the current contact. Do you want to save the changes?", "Contact updated", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
            If result = Windows.Forms.DialogResult.Cancel Then : Exit Sub
            ElseIf result = Windows.Forms.DialogResult.Yes Then
                'Update contact if they want to save changes
                If Trim(tbFirstName.Text) = "" And Trim(tbLastName.Text) = "" And Trim(tbCompany.Text) = "" Then
                    MessageBox.Show("Contact must have either a 'First Name', 'Last Name' or a 'Company'", "Contact incomplete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                Else
                    ' As on closing, a contact without a record yet is inserted.
                    If IsNumeric(ContactID) Then UpdateContact(ContactID) Else InsertContact()
                End If
            End If
        End If

        ' Only controls placed directly on the form whose names start with "tb" are blanked;
        ' controls inside containers are not reached by Me.Controls.
        For Each tb As Control In Me.Controls
            If Not tb.Name.StartsWith("tb") Then
                Continue For
            Else
                tb.Text = ""
            End If
        Next

        'Add a new contact
        ChangeMade = False
        ' An empty ContactID marks the blank form as a new contact, so the next save inserts and
        ' the delete button does nothing.
        ContactID = ""
        Me.btnAdd.Enabled = False
        ssStatus.Text = "Enter details for new contact"
        tbFirstName.Focus()

    End Sub

    Private Sub lbUser5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    'Delete a contact
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        ' A new contact that has not been saved has no record to delete.
        If Not IsNumeric(ContactID) Then ssStatus.Text = "Contact not deleted" : Exit Sub

        ' The dialog shows the fields as typed on the form, which may include unsaved edits.
        Dim sResults As DialogResult = MessageBox.Show("Are you sure you want to delete this contact:" & vbCrLf & vbCrLf & _
                                              "First Name: " & tbFirstName.Text & vbCrLf & _
                                              "Last Name: " & tbLastName.Text & vbCrLf & _
                                              "Company: " & tbCompany.Text, _
                                              "Delete contact?", _
                                              MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If sResults = Windows.Forms.DialogResult.No Then
            ssStatus.Text = "Contact not deleted"
            Exit Sub
        End If

        'Deletes the contact record
        DBDeleteRecords("Contacts", "CID = " & ContactID)
        ssStatus.Text = "Contact Deleted"

        ' SelectID ends as the tag of the item just before the deleted contact. If the deleted
        ' contact was first, it stays empty.
        Dim SelectID As String = ""
        ' Example: with list tags 10, 11, 12 and contact 12 deleted, SelectID ends as 11; deleting
        ' 10 leaves SelectID empty.
        For Each lvRecord As ListViewItem In lvContacts.Items
            If lvRecord.Tag = ContactID Then : Exit For
            Else : SelectID = lvRecord.Tag
            End If
        Next

        ' Removes the selected row, so the deleted contact is assumed to be the one selected in
        ' lvContacts.
        lvContacts.Items.Remove(lvContacts.SelectedItems(0))

        If SelectID = "" Then
            'Select the first one
            If lvContacts.Items.Count > 0 Then
                lvContacts.Items.Item(0).Selected = True
                ContactID = lvContacts.Items(0).Tag
                LoadContact(ContactID)
                Exit Sub
            End If
        End If

        ' When SelectID is still empty here, the list is empty, nothing is selected, and ContactID
        ' becomes "", which skips the load below.
        For Each lvRecord As ListViewItem In lvContacts.Items
            If lvRecord.Tag = SelectID Then
                lvRecord.Selected = True
                Exit For
            End If
        Next

        ContactID = SelectID
        If IsNumeric(ContactID) Then
            LoadContact(ContactID)
        End If

    End Sub

    ''' <summary>
    ''' Enables the postcode link only when the trimmed postcode is longer than five characters:
    ''' "SW1A 1AA" (8) enables it, "AB1" (3) disables it.
    ''' </summary>
    Private Sub ShowPostcodeLink()

        Dim sPostcode As String = Trim(tbBusinessPostcode.Text)

        If sPostcode.Length > 5 Then
            llPostcode.Enabled = True
        Else
            llPostcode.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Root folder under which each contact's documents sit in a subfolder named by ContactID;
    ''' LoadDocuments refuses to run while it is empty.
    ''' </summary>
    Public Property DocFolder() As String
        'DocFolder is the system folder for stroing document for the contacts/cases/items
        Get
            Return m_docfolder
        End Get
        Set(ByVal value As String)
            m_docfolder = value
        End Set
    End Property

    Private Sub frmDocsImages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' View enum values are LargeIcon 0, Details 1, SmallIcon 2, List 3, Tile 4, so the cycle is
    ''' LargeIcon, SmallIcon, List, Tile, then back to LargeIcon, with Details always skipped.
    ''' </summary>
    Private Sub btnView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnView.Click

        'Changes the view format between the potential display formats

        If lvDocuments.View > View.List Then
            lvDocuments.View = View.LargeIcon
        Else
            lvDocuments.View += 1
            If lvDocuments.View = View.Details Then lvDocuments.View += 1
        End If

        ' The chosen view is saved to user settings straight away.
        My.Settings.DocumentView = lvDocuments.View
        My.Settings.Save()

    End Sub


    Private Sub btnFileDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileDel.Click

        DeleteDocuments()

    End Sub

    Private Sub btnFileAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileAdd.Click

        AddDocument(Nothing)

    End Sub
    ''' <summary>
    ''' Copies files into DocFolder\ContactID\, either those passed in fnames or, when fnames is
    ''' Nothing, those picked in a file dialog. A cancelled dialog still raises Files_Added, with an
    ''' empty list.
    ''' </summary>
    Private Sub AddDocument(ByVal fnames() As String)

        Dim arFiles As New ArrayList
        Dim FileList() As String

        If fnames Is Nothing Then
            Dim ofd As New OpenFileDialog
            ofd.InitialDirectory = My.Settings.AddFileDirectory
            ofd.Title = "Select the location of the document you wish to add"
            ofd.Filter = "All Files |*.*|Document |*.doc;*.docx|Spreadsheet |*.xls;*.xlsx|Text files|*.txt|Acrobat Files|*.pdf"
            ofd.Multiselect = True
            ' The dialog itself rejects names of files that do not exist.
            ofd.CheckFileExists = True

            'Exit if we cancel out
            If ofd.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                RaiseEvent Files_Added(arFiles)
                Exit Sub
            End If

            FileList = ofd.FileNames
        Else
            FileList = fnames
        End If

        If Not My.Computer.FileSystem.DirectoryExists(DocFolder) Then
            Try
                My.Computer.FileSystem.CreateDirectory(DocFolder)
            Catch ex As Exception
                ' Tried again and reported by the check of the top level folder below.
            End Try
        End If

        'Save the directory
        My.Settings.AddFileDirectory = My.Computer.FileSystem.GetParentPath(FileList(0))
        My.Settings.Save()

        'Check whether the top level folder exists
        If Not My.Computer.FileSystem.DirectoryExists(DocFolder) Then
            Try
                My.Computer.FileSystem.CreateDirectory(DocFolder)
            Catch ex As Exception
                MessageBox.Show("Failure to create system document folder. This could be due to permissions or a network problem. Please contact your system administrator", "Failure to create system document folder", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        'Create the specific contact folder...
        Dim DestFolder As String = DocFolder & "\" & ContactID & "\"
        If Not My.Computer.FileSystem.DirectoryExists(DestFolder) Then
            Try
                My.Computer.FileSystem.CreateDirectory(DestFolder)
            Catch ex As Exception
                MessageBox.Show("Failure to create contact document folder within system document folder. This could be due to permissions or a network problem. Please contact your system administrator", "Failure to create system document folder", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End Try
        End If

        Dim sDestFN As String
        For Each sFile As String In FileList
            sDestFN = DestFolder & "\" & My.Computer.FileSystem.GetName(sFile)

            'Copying
            Me.Cursor = Cursors.WaitCursor
            Try
                ' Overwrite is True, so a file with the same name already in the contact folder is
                ' replaced without asking.
                My.Computer.FileSystem.CopyFile(sFile, sDestFN, True)
                arFiles.Add(sFile)
                'Log the change
                AddNote(ContactID, "File added: " & My.Computer.FileSystem.GetName(sFile), enumNotePriority.Normal)
            Catch ex As Exception
                ' A copy failure stops the loop. Files copied before it stay in the folder and
                ' appear in the refreshed list, but Files_Added is not raised for them.
                MessageBox.Show("Failure to copy document to contact document folder. This could be due to permissions or a network problem. Please contact your system administrator", "Failure to create system document folder", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.Cursor = Cursors.Default
                LoadDocuments()
                Exit Sub
            Finally
            End Try
        Next

        LoadDocuments()
        Me.Cursor = Cursors.Default
        RaiseEvent Files_Added(arFiles)

    End Sub

    ''' <summary>
    ''' Deletes the selected files from the contact's folder after confirmation; the source files
    ''' they were copied from are untouched.
    ''' </summary>
    Private Sub DeleteDocuments()

        ' Button2 (No) is the default, so pressing Enter does not delete.
        Dim Results As DialogResult = MessageBox.Show("Are you sure you want to delete selected documents?" & vbCrLf & vbCrLf & _
            "This will delete the document held within BraviVik and not the original", "Deleting documents", MessageBoxButtons.YesNo, _
            MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If Results = Windows.Forms.DialogResult.No Then Exit Sub

        Dim arFiles As New ArrayList

        For Each FI As ListViewItem In lvDocuments.SelectedItems

            Dim FileName As String = DocFolder & "\" & ContactID & "\" & FI.Text
            Try
                My.Computer.FileSystem.DeleteFile(FileName)
                arFiles.Add(My.Computer.FileSystem.GetName(FileName))
                AddNote(ContactID, "File removed: " & My.Computer.FileSystem.GetName(FileName), enumNotePriority.Normal)
            Catch ex As Exception
                ' A file that fails to delete is reported and skipped; the loop goes on with the
                ' rest, and only files actually removed reach Files_Deleted and the notes.
                MessageBox.Show("Unable to delete " & FI.Text, "Failure to delete document", MessageBoxButtons.OK)
            End Try
        Next

        LoadDocuments()
        Me.Cursor = Cursors.Default
        RaiseEvent Files_Deleted(arFiles)

    End Sub

    ''' <summary>
    ''' Rebuilds lvDocuments from the files in the current contact's folder, giving each file a
    ''' shell icon in both sizes. No Files_Found event is raised when the folder is missing or
    ''' empty; an empty folder raises No_Files_In_Folder instead.
    ''' </summary>
    Public Sub LoadDocuments()

        'Load the documents

        If DocFolder = "" Then MsgBox("No docFolder Specified") : Exit Sub

        ' Clearing first means a missing folder leaves an empty list rather than the previous
        ' contact's files.
        lvDocuments.Items.Clear()
        btnFileDel.Enabled = False

        'Check that the folder contains the documents
        Dim sFolder As String = DocFolder & "\" & ContactID & "\"

        If Not My.Computer.FileSystem.DirectoryExists(sFolder) Then
            Exit Sub
        Else
            ' Open and delete stay disabled until the user selects a document.
            OpenToolStripMenuItem1.Enabled = False
            DeleteToolStripMenuItem.Enabled = False
        End If

        'Check if here are any files to list
        If My.Computer.FileSystem.GetFiles(sFolder).Count = 0 Then
            RaiseEvent No_Files_In_Folder()
            Exit Sub
        End If

        lvDocuments.SuspendLayout()
        ' nIndex and both image lists restart together so that each file's icon index matches its
        ' position: the third file gets image 2 in both lists.
        nIndex = 0
        LargeImageList1.Images.Clear()
        SmallImageList1.Images.Clear()
        Dim arFiles As New ArrayList

        'Get the files in the folder
        For Each sFile As String In My.Computer.FileSystem.GetFiles(sFolder)

            'Grab the main icon index for the extension
            Dim sh As New SHFILEINFO
            Dim hImgSmall As IntPtr
            Dim hImgLarge As IntPtr

            ' The string fields are pre-sized with null characters before being passed to the
            ' shell call.
            sh.szDisplayName = New String(CType(vbNullChar, Char), 260)
            sh.szTypeName = New String(CType(vbNullChar, Char), 80)
            ' With SHGFI_SMALLICON, hIcon holds the small icon. The call below without it returns
            ' the large icon into the same structure.
            hImgSmall = SHGetFileInfo(sFile, 0, sh, Marshal.SizeOf(sh), ShellFileInfoFlags.SHGFI_SMALLICON Or ShellFileInfoFlags.SHGFI_ICON)

            'Convert to icon
            Dim CurrentIcon As Icon = Icon.FromHandle(sh.hIcon)
            SmallImageList1.Images.Add(CurrentIcon)
            ' The image list keeps its own copy, so the shell's handle is released.
            DestroyIcon(sh.hIcon)

            ' Without the small-icon flag the same structure is filled with the large icon, which
            ' goes into LargeImageList1 at the same index as its small icon.
            hImgLarge = SHGetFileInfo(sFile, 0, sh, Marshal.SizeOf(sh), SHGFI_ICON)
            CurrentIcon = Icon.FromHandle(sh.hIcon)
            LargeImageList1.Images.Add(CurrentIcon)
            DestroyIcon(sh.hIcon)

            lvDocuments.SmallImageList = SmallImageList1
            lvDocuments.LargeImageList = LargeImageList1

            'Add entry
            lvDocuments.Items.Add(My.Computer.FileSystem.GetName(sFile), nIndex)

            'List the filename in the array list audit
            arFiles.Add(My.Computer.FileSystem.GetName(sFile))

            nIndex += 1
        Next

        lvDocuments.ResumeLayout()

        RaiseEvent Files_Found(arFiles)

    End Sub

    Private Sub AddFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddFileToolStripMenuItem.Click

        AddDocument(Nothing)

    End Sub

    ''' <summary>
    ''' Opens each selected document with its associated application, from the menu item or by
    ''' double-clicking the list. Files that fail to open are reported and left out of Files_Opened.
    ''' </summary>
    Private Sub OpenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenToolStripMenuItem1.Click, lvDocuments.DoubleClick

        Dim arFiles As New ArrayList

        For Each FI As ListViewItem In lvDocuments.SelectedItems
            Try
                ' The path is rebuilt from DocFolder, ContactID and the item text, so the list
                ' must match the currently loaded contact.
                System.Diagnostics.Process.Start(DocFolder & "\" & ContactID & "\" & FI.Text)
                arFiles.Add(FI.Text)
            Catch ex As Exception
                MessageBox.Show("Unable to open " & FI.Text, "Failure to open document", MessageBoxButtons.OK)
            End Try
        Next


        RaiseEvent Files_Opened(arFiles)

    End Sub

    Private Sub lvDocuments_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvDocuments.SelectedIndexChanged

        ' Deleting and opening need a selected document.
        Dim selected As Boolean = lvDocuments.SelectedItems.Count > 0
        btnFileDel.Enabled = selected
        OpenToolStripMenuItem1.Enabled = selected
        DeleteToolStripMenuItem.Enabled = selected

    End Sub

    ''' <summary>
    ''' Shares DeleteDocuments with the delete button, so both ask for the same confirmation.
    ''' </summary>
    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click

        DeleteDocuments()

    End Sub


End Class
