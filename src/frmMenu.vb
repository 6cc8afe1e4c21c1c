' A settings form that keeps the contact database and its document folder in order. It edits the
' three user field names held in the single UserFields row with UFID = 1, and it stores the
' contact list sort order in My.Settings. It also exports contacts to CSV, opens the import form,
' deletes every contact, and backs up, moves or switches the database file. Each database read is
' wrapped in DBOpen and DBClose with the same tag, and DBClose sits in a Finally block. DBName,
' DBFolder, cnn1 and ContactID are shared with the rest of the program; the actions that change
' the data or the database file clear ContactID, and the database-changing ones then close the
' form.
Option Explicit On
Imports System.Data.OleDb
Imports System.IO
Imports Telerik
Imports Telerik.WinControls.UI


Public Class frmMenu
    ''' <summary>
    ''' Dirty flag for the three user field boxes. Any TextChanged sets it; loading, saving and
    ''' resetting clear it; FormClosing reads it to decide whether to prompt.
    ''' </summary>
    Private m_userfieldschanged As Boolean = False
    Private Sub frmMenu_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' With no edits the form closes without asking. Cancel sets e.Cancel so the form stays
        ' open, Yes saves and then closes, and No closes and drops the edits.
        If m_userfieldschanged = False Then
            Exit Sub
        End If
        Dim yn As DialogResult

        yn = MessageBox.Show("You have made changes to the user field names, do you want to save your changes?", "Field names have changed", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        If yn = Windows.Forms.DialogResult.Cancel Then
            e.Cancel = True
        ElseIf yn = Windows.Forms.DialogResult.Yes Then
            UpdateUserFields()
        Else
            'Don't update
        End If
    End Sub

    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each stored sort order maps to one radio button, so a value outside the four cases
        ' leaves all four unchecked. Checking a button here also runs rb_CheckedChanged, which
        ' stores the same value back.
        ssStatus.Text = ""

        'Get sort order
        Select Case CType(My.Settings.SortOrder, enumSortOrder)
            Case enumSortOrder.LastFirstCompany
                rb0.Checked = True
            Case enumSortOrder.FirstLastCompany
                rb1.Checked = True
            Case enumSortOrder.CompanyLastFirst
                rb2.Checked = True
            Case enumSortOrder.CompanyFirstLast
                rb3.Checked = True
        End Select

        ' LoadUserFields sets the text boxes, which raises TextChanged. The flag is reset
        ' afterwards so that closing an untouched form does not ask to save.
        LoadUserFields()
        m_userfieldschanged = False

    End Sub

    Private Sub btnUpdateUserFields_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUpdateUserFields.Click
        UpdateUserFields()
        ssStatus.Text = "User field names have been updated"
    End Sub
    ''' <summary>
    ''' Builds a SET clause from tbUser1 to tbUser3, passing each value through
    ''' RalroliaMod.DBValueCheck before placing it in single quotes. It updates only the row with
    ''' UFID = 1 and then clears the dirty flag.
    ''' </summary>
    Private Sub UpdateUserFields()
        Dim strSQL As String

        strSQL = ""
        strSQL = strSQL & "UF1='" & RalroliaMod.DBValueCheck(tbUser1.Text) & "',"
        strSQL = strSQL & "UF2='" & RalroliaMod.DBValueCheck(tbUser2.Text) & "',"
        strSQL = strSQL & "UF3='" & RalroliaMod.DBValueCheck(tbUser3.Text) & "'"
        RalroliaMod.DBUpdateRecords("UserFields", strSQL, "UFID=1")
        m_userfieldschanged = False
    End Sub

    ''' <summary>
    ''' Writes the default names into UF1 to UF5 of row 1 and then reloads the boxes from the
    ''' database. The reload raises TextChanged, so the flag is cleared only after it.
    ''' </summary>
    Private Sub btnResetUserFields_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResetUserFields.Click
        Dim yn As DialogResult, strSQL As String

        'Check they want to do it
        yn = MessageBox.Show("Are you sure you want to reset the user field names back to default?", "Reset User Fields", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        ' The dialog offers only Yes and No, and its default button is No, so pressing Enter keeps
        ' the current names.
        If yn = Windows.Forms.DialogResult.No Then Exit Sub

        'Set back
        strSQL = ""
        strSQL = strSQL & "UF1='User Field 1',"
        strSQL = strSQL & "UF2='User Field 2',"
        strSQL = strSQL & "UF3='User Field 3',"
        strSQL = strSQL & "UF4='User Field 4',"
        strSQL = strSQL & "UF5='User Field 5'"
        RalroliaMod.DBUpdateRecords("UserFields", strSQL, "UFID=1")
        LoadUserFields()
        ssStatus.Text = "User field names have been reset to defaults"
        m_userfieldschanged = False


    End Sub

    ''' <summary>
    ''' Reads row 1 of UserFields; when no such row exists the boxes keep their text. ToString turns
    ''' a DBNull column into an empty string before Trim. A failure is reported through
    ''' g_Error.DBErrorMsg along with the SQL.
    ''' </summary>
    Private Sub LoadUserFields()
        DBOpen("LoadUserFields")
        Dim cmd As New Data.OleDb.OleDbCommand, dr As OleDbDataReader
        Dim iRecord As Integer = 0
        cmd.Connection = cnn1
        cmd.CommandText = "SELECT * FROM UserFields WHERE UFID = 1"
        Try
            dr = cmd.ExecuteReader
            If dr.Read() Then
                tbUser1.Text = Trim(dr(dr.GetOrdinal("UF1")).ToString)
                tbUser2.Text = Trim(dr(dr.GetOrdinal("UF2")).ToString)
                tbUser3.Text = Trim(dr(dr.GetOrdinal("UF3")).ToString)
            End If
            dr.Close()
        Catch ex As Exception
            g_Error.DBErrorMsg("Failure to load user fields", cmd.CommandText, ex)
        Finally
            ' Runs on success and on failure, so the DBOpen above is always matched.
            DBClose("LoadUserFields")
        End Try

    End Sub

    ''' <summary>
    ''' One handler serves all three user field boxes.
    ''' </summary>
    Private Sub tbUser1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbUser1.TextChanged, tbUser2.TextChanged, tbUser3.TextChanged
        m_userfieldschanged = True
    End Sub

    Private Sub btnChangeDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeDatabase.Click
        ' The old name, folder and connection are kept so that all three can be put back if the
        ' chosen file fails the version check.
        Dim strOldDB As String, strOldFolder As String
        Dim OldConnection As OleDbConnection
        'Choose database
        ' FileName keeps an earlier choice, so Cancel is told by the dialog's result.
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Or OpenFileDialog1.FileName = "" Then
            'They chose cancel
            ssStatus.Text = "Database not changed"
            Exit Sub
        End If

        If My.Computer.FileSystem.FileExists(OpenFileDialog1.FileName) = False Then
            MessageBox.Show("Filename: " & OpenFileDialog1.FileName & " does not exist", "File does not exist", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ssStatus.Text = "Database not changed"
            Exit Sub
        Else
            strOldDB = DBName
            strOldFolder = DBFolder
            OldConnection = cnn1
            'Check the new database
            DBName = OpenFileDialog1.FileName
            DBFolder = My.Computer.FileSystem.GetParentPath(DBName)
            cnn1 = Nothing
            ' A Jet OLE DB connection to the chosen file with empty credentials. DBGetVersionNo
            ' runs only after DBName and cnn1 point at the new file.
            cnn1 = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBName & ";User Id=;Password=;")
            ' Any version other than "1" restores all three saved values, so the program goes on
            ' using the previous database.
            If DBGetVersionNo() <> "1" Then
                MessageBox.Show("Database in not compatible with this version of 'BraviVik'", "Invalid database", MessageBoxButtons.OK, MessageBoxIcon.Error)
                ssStatus.Text = "Database not changed"
                DBName = strOldDB
                DBFolder = strOldFolder
                cnn1 = OldConnection
                Exit Sub
            End If
            'Change connection
            DBName = OpenFileDialog1.FileName
            ' Write to config file
            My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\BraviVik.cfg", DBName, False)
            DBFolder = My.Computer.FileSystem.GetParentPath(DBName)

            ContactID = "" 'so doesn't try and save first time
            MessageBox.Show("Database has been changed succuessfully", "Database changed", MessageBoxButtons.OK)
            ' The form closes only after a successful change.
            Me.Close()
        End If

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MessageBox.Show("Database name is " & DBName & vbNewLine & "Documents folder is " & Contacts.DocFolder, "Database Name", MessageBoxButtons.OK)
    End Sub

    Private Sub btnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExport.Click
        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ' Exports every contact to a CSV file chosen by the user, writing one header line and then
        ' one line per record.
        Dim strOutput As String, cmd As New Data.OleDb.OleDbCommand, dr As OleDbDataReader, yn As DialogResult, i As Integer
        Dim strHeader As String

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
        ' Eighteen fixed column titles, then the three user field names taken from the text boxes
        ' (which may hold unsaved edits), then Notes. That makes 22 columns, matching the 22
        ' values written for each row.
        strHeader = "First Name, Last Name,Company,Job Title,1st Business Email,Web Page,Business Tel,Mobile,Fax No,Business Address 1,Business Address 2,Business Address 3,Business Address 4,Business Address 5,Business Address 6,Business Postcode,Home Email,Home Tel," & FormatForCSV(tbUser1.Text) & "," & FormatForCSV(tbUser2.Text) & "," & FormatForCSV(tbUser3.Text) & ",Notes"
        'Write out export
        My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, strHeader & vbNewLine, False)
        'Open Database
        tsProgressBar.Maximum = RalroliaMod.DBCountRecords("Contacts", "")
        tsProgressBar.Value1 = 0
        DBOpen("btnExport_Click")
        cmd.Connection = cnn1
        ' Rows come out sorted by company, then last name, then first name.
        cmd.CommandText = "SELECT * FROM Contacts ORDER BY CCompany,CLastName,CFirstname"
        i = 0
        Try
            dr = cmd.ExecuteReader
            Do While dr.Read
                strOutput = ""
                tsProgressBar.Value1 += 1
                strOutput = FormatForCSV(Trim(dr(dr.GetOrdinal("CFirstName")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CLastName")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CCompany")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CJobTitle")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("C1stBusinessEmail")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CWebPage")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("C1stBusinessTel")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CMobileNo")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CFaxNo")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CBusinessAddress1")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CBusinessAddress2")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CBusinessAddress3")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CBusinessAddress4")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CBusinessAddress5")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CBusinessAddress6")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CBusinessPostcode")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CHomeEmail")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CHomeTel")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CUser1")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CUser2")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CUser3")).ToString)) & ","
                strOutput = strOutput & FormatForCSV(Trim(dr(dr.GetOrdinal("CNotes")).ToString))
                'Write it
                My.Computer.FileSystem.WriteAllText(SaveFileDialog1.FileName, strOutput & vbNewLine, True)
            Loop
            dr.Close()
        Catch ex As Exception
            g_Error.DBErrorMsg("Failure to export contacts", cmd.CommandText, ex)
            ' Neither the count nor the partial file is offered as an export.
            Exit Sub
        Finally
            DBClose("btnExport_Click")
        End Try

        ' The status line reports the count taken before the export.
        ssStatus.Text = CStr(tsProgressBar.Maximum) & " records have been exported"
        'Offer to show the exported file
        yn = MessageBox.Show("Would you like to open the export file?", "Open file", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
        If yn = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If
        Try
            ' Opens the file with the application the system associates with it. Any failure is
            ' swallowed, so nothing happens if the file cannot be opened.
            System.Diagnostics.Process.Start(SaveFileDialog1.FileName)
        Catch ex2 As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Opens the CSV import with the five user field names. After an import that added records,
    ''' ContactID is cleared so that the main window reloads its list, as after Clear All.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImport.Click
        ' Five slots for UF1 to UF5. If row 1 is missing they stay Nothing and are passed on as
        ' they are.
        Dim names(4) As String
        DBOpen("btnImport_Click")
        Dim cmd As New Data.OleDb.OleDbCommand("SELECT * FROM UserFields WHERE UFID = 1", cnn1), dr As OleDbDataReader
        Try
            dr = cmd.ExecuteReader
            If dr.Read() Then
                For i As Integer = 0 To 4
                    ' The column name is built from the index: for i = 0 it is UF1, and for i = 4
                    ' it is UF5.
                    names(i) = Trim(dr(dr.GetOrdinal("UF" & CStr(i + 1))).ToString)
                Next
            End If
            dr.Close()
        Catch ex As Exception
            ' Even after a read error, the import form still opens with whatever names were read.
            g_Error.DBErrorMsg("Failure to load user fields", cmd.CommandText, ex)
        Finally
            DBClose("btnImport_Click")
        End Try

        Dim frm As New frmImport(names(0), names(1), names(2), names(3), names(4))
        frm.ShowDialog()
        If frm.UpdatedDataRecords > 0 Then ContactID = ""
    End Sub

    ''' <summary>
    ''' Numbers are written as ="value" so a spreadsheet keeps them as text and leading zeros
    ''' survive. For example, 01234567 becomes ="01234567", but 01234 567 has an inner space and
    ''' becomes "01234 567". Anything else is wrapped in double quotes, with its own double quotes
    ''' doubled.
    ''' </summary>
    Private Function FormatForCSV(ByVal inp As String) As String
        Dim strOutput As String
        Dim strNoSpace As String

        strOutput = ""
        ' Only the numeric test uses the space-free copy. Inner spaces are rejected separately,
        ' while leading and trailing spaces are trimmed. For example, " 0123 " gives strNoSpace
        ' "0123", which is numeric, and its trimmed form has no space, so the result is ="0123".
        strNoSpace = inp.Replace(" ", "")
        ' And is not short-circuit, so both tests always run. An empty input is not numeric and
        ' becomes "". For example, He said "hi" becomes "He said ""hi""".
        If IsNumeric(strNoSpace) And (Not Trim(inp).Contains(" ")) Then 'Seaprate IsNumeric call, so as not to crash on call of IsNumeric
            'Numeric so protect number by adding ="" wrapper - caters for phone numbers etc. BUT if it has a space in it, just put it in commas so leading zeros can be save
            'Which is all good exceppt if you open the thing in Excel and save it, then all the leading zeros will go, just in CSV format tho
            strOutput = "=""" & Trim(inp) & """"
        Else
            'put it in commas 
            strOutput = """" & Trim(inp).Replace("""", """""") & """"
        End If
        FormatForCSV = strOutput
    End Function

    Private Sub btnClearAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        ' Deletes every row of Contacts and Notes after a confirmation that shows the current
        ' contact count.
        Dim yn As DialogResult, iTotal As Integer

        iTotal = DBCountRecords("Contacts", "")

        'Are you sure
        yn = MessageBox.Show("Are you sure you want to delete all " & CStr(iTotal) & " contacts from your database?", "Delete all contacts", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2)
        ' Enter picks No here, the default button, and nothing is deleted.
        If yn = Windows.Forms.DialogResult.No Then
            ssStatus.Text = "Records not deleted"
            Exit Sub
        End If
        'Delete them
        DBDeleteRecords("Contacts", "")
        DBDeleteRecords("Notes", "")
        ' The form closes after the delete, so the caller sees the cleared ContactID.
        ContactID = "" 'so doesn't try and save first time
        MessageBox.Show("All contacts have been deleted", "Contacts deleted", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the database file and every document into a BraviVik_Backup folder under a folder the
    ''' user picks.
    ''' </summary>
    Private Sub btnBackUpDatabase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackUpDatabase.Click
        Dim strNewDB As String, strCurrDB, file As String, newFile As String


        ' The last backup folder is preselected only if it still exists.
        If My.Computer.FileSystem.DirectoryExists(My.Settings.backupfolder) Then
            ' Set to their previous choice
            fbdBackup.SelectedPath = My.Settings.backupfolder
        End If

        If fbdBackup.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            ssStatus.Text = "Backup aborted, Database not backed up"
            Exit Sub
        End If

        ' Checks the folder again after the dialog closes and stops if it is gone.
        If My.Computer.FileSystem.DirectoryExists(fbdBackup.SelectedPath) = False Then
            MessageBox.Show("Selected folder no longer exists", "Database not backed up", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ssStatus.Text = "Backing up database.... Please wait"
        Me.Cursor = Cursors.WaitCursor
        ' Refresh paints the status text and wait cursor before the copy blocks the UI thread.
        Me.Refresh()

        strCurrDB = DBName
        ' The backup goes into a BraviVik_Backup subfolder. Copying with overwrite replaces
        ' any earlier backup of the same file name, and CopyFile creates missing folders.
        strNewDB = fbdBackup.SelectedPath & "\BraviVik_Backup\" & My.Computer.FileSystem.GetName(DBName)
        My.Computer.FileSystem.CopyFile(strCurrDB, strNewDB, True)

        ssStatus.Text = "Backing up database files.... Please wait"
        Me.Refresh()
        For Each file In DocumentFiles()
            ' Each document keeps its contact's folder under Files. For example, DocFolder D:\Docs\
            ' and file D:\Docs\12\quote.pdf give <folder>\BraviVik_Backup\Files\12\quote.pdf.
            newFile = fbdBackup.SelectedPath & "\BraviVik_Backup\Files\" & ContactFile(file)
            My.Computer.FileSystem.CopyFile(file, newFile, True)
        Next

        ' The chosen folder is remembered only after every copy has finished.
        My.Settings.backupfolder = fbdBackup.SelectedPath
        Me.Cursor = Cursors.Default
        ssStatus.Text = "Backup completed successfully"
        Me.Refresh()
        MessageBox.Show("Backup has completed successfully", "Backup Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)


    End Sub

    ''' <summary>Every document under DocFolder; none while no document has been added.</summary>
    Private Function DocumentFiles() As ObjectModel.ReadOnlyCollection(Of String)
        ' Returns an empty collection instead of calling GetFiles on a folder that does not exist.
        If Not My.Computer.FileSystem.DirectoryExists(Contacts.DocFolder) Then Return New ObjectModel.ReadOnlyCollection(Of String)(New String() {})
        Return My.Computer.FileSystem.GetFiles(Contacts.DocFolder, FileIO.SearchOption.SearchAllSubDirectories, "*.*")
    End Function

    ''' <summary>
    ''' A document's place within DocFolder, &lt;contact id&gt;\&lt;file&gt;, whichever separator the
    ''' system's paths use.
    ''' </summary>
    Private Function ContactFile(ByVal file As String) As String
        ' Keeps only the last folder and the file name. For example, D:\Docs\12\quote.pdf gives
        ' 12\quote.pdf, and D:\Docs\12\sub\a.txt gives sub\a.txt.
        Return My.Computer.FileSystem.GetName(My.Computer.FileSystem.GetParentPath(file)) & "\" & My.Computer.FileSystem.GetName(file)
    End Function

    Private Sub rb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb3.CheckedChanged, rb2.CheckedChanged, rb1.CheckedChanged, rb0.CheckedChanged
        Dim thisRb As RadioButton


        thisRb = CType(sender, RadioButton)

        ' Switching buttons also raises the event for the button being unchecked, and that call is
        ' skipped here.
        If thisRb.Checked = False Then
            Exit Sub
        End If
        ' Each radio button's Tag holds its sort order value, and the setting is saved at once.
        My.Settings.SortOrder = thisRb.Tag
        My.Settings.Save()
        ssStatus.Text = "Search box order changed"
    End Sub

    ''' <summary>
    ''' Moves the database file straight into the chosen folder and the documents into its Files
    ''' subfolder, then points the config file, DBName, DBFolder and cnn1 at the new place.
    ''' </summary>
    Private Sub btnMoveDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDatabase.Click
        Dim strNewDB As String, strCurrDB, file As String, newFile As String

        ' This uses the backup folder dialog without preselecting the last backup folder.
        If fbdBackup.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            ssStatus.Text = "Database move aborted"
            Exit Sub
        End If

        If MessageBox.Show("Are you sure you want to move the database? Other people who use BraviVik will have to select the database in the new location. " & vbNewLine & vbNewLine + _
                       "Old Location: " & vbNewLine & DBName & vbNewLine & vbNewLine & "New Location: " & vbNewLine & fbdBackup.SelectedPath + "\" + My.Computer.FileSystem.GetName(DBName), "Move Database", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            ssStatus.Text = "Database move aborted"
            Exit Sub
        End If

        strCurrDB = DBName
        strNewDB = fbdBackup.SelectedPath + "\" + My.Computer.FileSystem.GetName(DBName)

        ssStatus.Text = "Moving database.... Please wait"
        Me.Cursor = Cursors.WaitCursor
        Me.Refresh()
        ' Passing True overwrites any database file of the same name already in the target folder.
        My.Computer.FileSystem.MoveFile(strCurrDB, strNewDB, True)

        ssStatus.Text = "Moving database files.... Please wait"
        Me.Refresh()
        For Each file In DocumentFiles()
            newFile = fbdBackup.SelectedPath + "\Files\" & ContactFile(file)
            My.Computer.FileSystem.MoveFile(file, newFile, True)
        Next

        Me.Cursor = Cursors.Default
        ssStatus.Text = "Database moved successfully"
        Me.Refresh()

        'Change config file
        My.Computer.FileSystem.WriteAllText(My.Application.Info.DirectoryPath & "\BraviVik.cfg", fbdBackup.SelectedPath + "\" + My.Computer.FileSystem.GetName(DBName), False)

        GetDBLocation()
        ' GetName(DBName) still returns the old file name, so the new path is the chosen folder
        ' plus that name, the same path written to the config file.
        DBName = fbdBackup.SelectedPath + "\" + My.Computer.FileSystem.GetName(DBName)
        DBFolder = My.Computer.FileSystem.GetParentPath(DBName)
        ContactID = "" 'so doesn't try and save first time
        cnn1 = Nothing
        ' A new Jet connection to the moved file replaces the old one before the form closes.
        cnn1 = New System.Data.OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBName & ";User Id=;Password=;")

        MessageBox.Show("Database move has completed successfully", "Move Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Me.Close()

    End Sub
End Class
