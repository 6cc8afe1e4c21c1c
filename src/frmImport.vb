''' <summary>
''' Imports contacts from a CSV file into the Contacts table, after the user maps each heading of
''' the file to a database column. When the form is shown it asks for a file, counts its rows and
''' reads the first row as headings. It then builds one row of controls per heading in tlp: the
''' heading label, a combo of database columns preselected by name, and a label showing the value
''' from the previewed data row. The previous and next buttons move the preview by rereading the
''' file. On import the combos are checked, then each data row is inserted through the shared cmd1
''' in combo order, and rows whose insert throws are kept as CSV text that can be saved afterwards;
''' the four field arrays are parallel, so an index means the same column in each.
''' </summary>
Public Class frmImport


#Region "Global_Variables"

    ''' <summary>
    ''' Database column names; index j here lines up with g_strDBNames, g_strOutlookNames and
    ''' g_strDBTypes, and btnImport_Click refuses to import if their upper bounds differ.
    ''' </summary>
    Private g_strDBFields() As Object = {"CFirstName", "CLastName", "CCompany", "CJobTitle", "C1stBusinessEmail", _
    "C2ndBusinessEmail", "CWebPage", "C1stBusinessTel", "C2ndBusinessTel", "CMobileNo", "CFaxNo", _
    "CBusinessAddress1", "CBusinessAddress2", "CBusinessAddress3", "CBusinessTown", "CBusinessCounty", "CBusinessPostcode", _
    "CHomeEmail", "CHomeTel", "CHomeAddress1", "CHomeAddress2", "CHomeAddress3", "CHomeTown", "CHomeCounty", _
    "CHomePostcode", "CUser1", "CUser2", "CUser3", "CUser4", "CUser5", "CNotes"}

    ''' <summary>
    ''' Display text for each column, shown in the mapping combos and used to report repeated
    ''' mappings; the constructor appends the caller's labels to the five user entries, and heading
    ''' matching searches these texts.
    ''' </summary>
    Private g_strDBNames() As Object = {"First Name", "Last Name", "Company", "Job Title", "1st Business Email", _
    "2nd Business Email", "Web Page", "1st Business Tel", "2nd Business Tel", "Mobile", "Fax No", _
    "Business Address 1", "Business Address 2", "Business Address 3", "Business Town", "Business County", "Business Postcode", _
    "Home Email", "Home Tel", "Home Address 1", "Home Address 2", "Home Address 3", "Home Town", "Home County", _
    "Home Postcode", "User Field 1", "User Field 2", "User Field 3", "User Field 4", "User Field 5", "Notes"}

    ''' <summary>
    ''' Headings matched exactly against a file heading to preselect the column at the same index;
    ''' for example the heading "Business City" is at index 14 and so selects CBusinessTown.
    ''' </summary>
    Private g_strOutlookNames() As Object = {"First Name", "Last Name", "Company", "Job Title", "E-mail Address", _
    "E-mail 2 Address", "Web Page", "Business Phone", "Business Phone 2", "Mobile Phone", "Business Fax", _
    "Business Street", "Business Street 2", "Business Street 3", "Business City", "Business State", "Business Postal Code", _
    "E-mail 3 Address", "Home Phone", "Home Street", "Home Street 2", "Home Street 3", "Home City", "Home State", _
    "Home Postal Code", "User 1", "User 2", "User 3", "User 4", "User Field 5", "Notes"}

    ''' <summary>
    ''' Column type per field, used by UpdateDB to choose how a value enters the INSERT; every entry
    ''' is TEXT, so with these arrays only the TEXT branch there is reached.
    ''' </summary>
    Private g_strDBTypes() As Object = {"TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", _
                                        "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", _
                                        "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT", "TEXT"}
    ''' <summary>
    ''' Data rows in the file, header excluded, set once when the form is shown; it bounds the
    ''' preview buttons and sizes the import progress bar.
    ''' </summary>
    Private g_iImportedDataRecords As Integer = 0
    ''' <summary>
    ''' One CSV line per row whose insert threw, built in UpdateDB and written out by
    ''' SaveAndDisplayErrorRecords.
    ''' </summary>
    Private g_errorRecs As ArrayList = New ArrayList
    ''' <summary>
    ''' Rows skipped because every field was empty or spaces.
    ''' </summary>
    Private g_errorBlankRecs As Integer = 0
    ''' <summary>
    ''' Stays -1 until ImportData runs, which resets it to 0 and adds one per row inserted.
    ''' </summary>
    Private g_iUpdatedDataRecords As Integer = -1 'Update flag
    ''' <summary>
    ''' Number of headings read from the first row; it sizes the index arrays in UpdateDB and the
    ''' header line of the rejections file.
    ''' </summary>
    Private g_iImportFieldCnt As Integer = 0

    ''' <summary>
    ''' The data row shown in the preview, counted from 1 for the first row after the header.
    ''' </summary>
    Private g_iCurrentRecord As Integer = 0

    ''' <summary>
    ''' Shared by every insert; UpdateDB rebuilds its text and clears its parameters for each row,
    ''' and ImportData points it at cnn1.
    ''' </summary>
    Private cmd1 As System.Data.OleDb.OleDbCommand = New OleDb.OleDbCommand

    ''' <summary>
    ''' Headings of the import file in column order, with unused slots left Nothing;
    ''' DisplayImportFieldHeadings stops at the first unused slot.
    ''' </summary>
    Private g_strImportFields(1000) As String
    ''' <summary>
    ''' Path chosen in the open dialog; each reader in the form reopens the file by this path rather
    ''' than keeping it open.
    ''' </summary>
    Private g_strImportFilename As String = ""
#End Region

#Region "Properties"

    Public Property UpdatedDataRecords() As Integer
        Get
            Return g_iUpdatedDataRecords
        End Get
        Set(ByVal value As Integer)
            g_iUpdatedDataRecords = value
        End Set
    End Property

    Property ImportFilename() As String
        Get
            Return g_strImportFilename
            End Get
        Set(ByVal value As String)
            g_strImportFilename = value
        End Set
    End Property

#End Region

#Region "New_and_Initialization"

    ''' <summary>
    ''' Appends the caller's labels to the display names of the five user fields, finding each by
    ''' its column name so its position in the parallel arrays stays right; user1 = "Region" gives
    ''' "User Field 1 - Region", which is then the text the heading match and duplicate check see.
    ''' </summary>
    Public Sub New(ByVal user1 As String, ByVal user2 As String, ByVal user3 As String, ByVal user4 As String, ByVal user5 As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Dim iIndexTemp As Integer = 0

        iIndexTemp = 0
        iIndexTemp = Array.IndexOf(g_strDBFields, "CUser1")
        g_strDBNames(iIndexTemp) = "User Field 1 - " & user1

        iIndexTemp = Array.IndexOf(g_strDBFields, "CUser2")
        g_strDBNames(iIndexTemp) = "User Field 2 - " & user2

        iIndexTemp = Array.IndexOf(g_strDBFields, "CUser3")
        g_strDBNames(iIndexTemp) = "User Field 3 - " & user3

        iIndexTemp = Array.IndexOf(g_strDBFields, "CUser4")
        g_strDBNames(iIndexTemp) = "User Field 4 - " & user4

        iIndexTemp = Array.IndexOf(g_strDBFields, "CUser5")
        g_strDBNames(iIndexTemp) = "User Field 5 - " & user5

    End Sub

    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    ''' <summary>
    ''' Runs the whole setup once the form is visible: pick a file, count rows, read headings, build
    ''' the mapping rows and show the first data row. Cancelling the dialog closes the form before
    ''' anything is read.
    ''' </summary>
    Private Sub frmImport_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim ofd As OpenFileDialog = New OpenFileDialog()

        ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        ofd.Title = "Select file to import in CSV format"
        ofd.Filter = "CSV File |*.csv"
        ofd.CheckFileExists = True

        If ofd.ShowDialog = DialogResult.Cancel Then
            ssStatus.Text = "Imported cancelled"
            Close()
            Exit Sub
        End If

        ' Provisional maximum; GetImportFieldHeadings replaces it with the heading count plus one
        ' before the headings are drawn.
        ssProgressBar.Maximum = 3
        ssStatus.Text = "Obtaining field details from import file. Please wait...."
        Me.Cursor = Cursors.WaitCursor

        ImportFilename = ofd.FileName
        ' CountRecords includes the header row, so a header plus three data rows gives 4 - 1 = 3.
        g_iImportedDataRecords = CountRecords(ImportFilename) - 1 'Drop header row
        ssProgressBar.Value += 1

        ' The panel is hidden while its controls are rebuilt and shown again once all rows exist.
        tlp.Hide()
        GetImportFieldHeadings()
        DisplayImportFieldHeadings()
        tlp.Show()

        ssStatus.Text = "Map fields from import file"

        g_iCurrentRecord = 1
        'Setup preview
        btnPrevious.Enabled = False
        ' Next is enabled only when there is a second data row to move to; with one data row both
        ' buttons start disabled.
        btnNext.Enabled = (g_iImportedDataRecords > 1)
        ' Fills the value column from data row 1 of the file.
        LoadDataForDisplay()

        Me.Cursor = Cursors.Default
        Me.Activate()

    End Sub


    ''' <summary>
    ''' Reads only the first row of the file as headings and copies it into g_strImportFields. A
    ''' file with no rows, or whose first row has a single field (upper bound 0), is rejected with a
    ''' message and the form closed.
    ''' </summary>
    Private Sub GetImportFieldHeadings()

        Dim fields() As String = Nothing
        Dim csvFile As String = ImportFilename
        Dim strDelim As String
        strDelim = ","

        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(csvFile)
            MyReader.SetDelimiters(New String() {strDelim})

            If Not MyReader.EndOfData Then
                fields = MyReader.ReadFields()
            End If
        End Using

        If fields Is Nothing OrElse UBound(fields, 1) = 0 Then
            MessageBox.Show("Invalid import file")
            Close()
            Exit Sub
        End If

        Array.Clear(g_strImportFields, 0, UBound(g_strImportFields, 1))

        For i As Integer = 0 To UBound(fields, 1)
            g_strImportFields(i) = fields(i)
        Next

        ' A header with 5 fields has upper bound 4, giving a count of 5 and a progress maximum of
        ' 6.
        g_iImportFieldCnt = UBound(fields, 1) + 1 'Uses base 0, add 1
        ssProgressBar.Maximum = g_iImportFieldCnt + 1 'Add 1 to get all tasks completing

    End Sub

    ''' <summary>
    ''' Builds one table row per heading: column 0 holds the heading label lb&lt;i&gt;, column 1 a
    ''' combo cb&lt;i&gt;, column 2 an empty value label lbvalue&lt;i&gt;. The other methods find
    ''' these controls by their name prefixes and rely on them having been added in heading order.
    ''' </summary>
    Private Sub DisplayImportFieldHeadings()
        Dim i As Integer = 0

        tlp.Controls.Clear()
        Me.Refresh()
        ssStatus.Text = "Finding field headings"
        ssProgressBar.Value = 0
        tlp.SuspendLayout()
        ' Stops at the first slot still Nothing, so one row is made for each heading read.
        Do Until g_strImportFields(i) = Nothing
            Dim lb0 As Label = New Label
            lb0.Name = "lb" & i.ToString
            lb0.Text = g_strImportFields(i)
            lb0.Dock = DockStyle.Fill
            lb0.Font = New Font(lb0.Font.FontFamily, 9.5, FontStyle.Regular, lb0.Font.Unit)
            lb0.TextAlign = ContentAlignment.MiddleRight
            tlp.Controls.Add(lb0, 0, i)

            Dim cb0 As New ComboBox
            cb0.Name = "cb" & i.ToString
            cb0.Items.Clear()
            cb0.Font = New Font(lb0.Font.FontFamily, 9.5, FontStyle.Regular, lb0.Font.Unit)
            cb0.ForeColor = Color.Black
            cb0.DropDownStyle = ComboBoxStyle.DropDownList
            ' Item 0 is the blank choice meaning not mapped, which places every database entry one
            ' position later in the list than in the arrays.
            cb0.Items.Add(New BSComboType("", ""))

            ' An exact Outlook heading wins; else the first database name that contains the heading.
            Dim iIndexFieldRef As Integer = Array.IndexOf(g_strOutlookNames, lb0.Text)
            ' A heading "Town" is not in g_strOutlookNames, so the search finds "Business Town" at
            ' j = 14 and keeps it; "Home Town" at 22 is passed over because the index is no longer
            ' -1. Contains is case-sensitive.
            For j As Integer = 0 To UBound(g_strDBFields)
                cb0.Size = New System.Drawing.Size(200, 20)
                cb0.Items.Add(New BSComboType(g_strDBFields(j), g_strDBNames(j)))
                If iIndexFieldRef = -1 Then 'Couldn't find outlook name so look for close match with TEAM contacts mapping
                    If g_strDBNames(j).ToString.Contains(lb0.Text) = True Then
                        iIndexFieldRef = j
                    End If
                End If
            Next
            ' The +1 steps over the blank item: a heading with no match gives -1 + 1 = 0, the
            ' blank choice, and the "Town" case gives 15.
            cb0.SelectedIndex = iIndexFieldRef + 1

            tlp.Controls.Add(cb0, 1, i)

            Dim lb1 As Label = New Label
            lb1.Name = "lbvalue" & i.ToString
            lb1.Text = ""
            lb1.Dock = DockStyle.Fill
            lb1.AutoEllipsis = True
            lb1.Font = New Font(lb1.Font.FontFamily, 9.5, FontStyle.Regular, lb1.Font.Unit)
            lb1.TextAlign = ContentAlignment.MiddleLeft
            tlp.Controls.Add(lb1, 2, i)

            i += 1
            ssProgressBar.Value += 1
            Me.Refresh()
        Loop
        tlp.Controls.Add(New Label, 2, i) 'To allow for hidden label at end
        tlp.ResumeLayout()

        ssProgressBar.Value = ssProgressBar.Maximum

    End Sub

    ''' <summary>
    ''' Checks the mappings before calling ImportData: at least one combo must hold a column, no
    ''' column may be chosen by two combos, and the four field arrays must have equal upper bounds.
    ''' </summary>
    Private Sub btnImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnImport.Click
        'Check at least one field has been mapped
        Dim bNoMappings As Boolean = False
        Dim cbo As ComboBox
        Dim sel As BSComboType
        Dim ar1 As ArrayList
        Dim ar2 As ArrayList
        Dim strMsg As String

        ar2 = New ArrayList
        ar1 = New ArrayList

        For i As Integer = 0 To tlp.Controls.Count - 1

            'Load data fields
            If tlp.Controls(i).Name.StartsWith("cb") Then
                cbo = TryCast(tlp.Controls(i), ComboBox)
                sel = CType(cbo.SelectedItem, BSComboType)

                If sel.value <> "" Then
                    ' Becomes True on the first combo holding a column; it stays False only if
                    ' every combo is on the blank item.
                    bNoMappings = True
                    'Check for mapping already done
                    If ar1.Contains(sel.disp) Then
                        If Not ar2.Contains(sel.disp) Then
                            ar2.Add(sel.disp)
                        End If
                    Else
                        If Not ar1.Contains(sel.disp) Then
                            ar1.Add(sel.disp)
                        End If
                    End If
                End If

            End If

        Next

        If bNoMappings = False Then
            MessageBox.Show("At least one import field must be mapped to a TEAMcontacts database field", "Please map an import field", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ssStatus.Text = "At least one import field must be mapped"
            Exit Sub

        End If
        ' Built before the check but shown only when ar2 has entries.
        strMsg = "The following mappings have occurred more than once: " & ControlChars.CrLf & ControlChars.CrLf
        If ar2.Count > 0 Then

            For i As Integer = 0 To ar2.Count - 1
                strMsg += ar2(i).ToString & ControlChars.CrLf
            Next
            strMsg += ControlChars.CrLf & "Please make sure to use mapped fields only once"
            MessageBox.Show(strMsg, "Invalid mappings", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            ' With the shown arrays all four have upper bound 30, so this check passes.
            If Not (UBound(g_strDBTypes) = UBound(g_strDBNames) And UBound(g_strDBNames) = UBound(g_strDBFields)) Then
                g_Error.ErrorMsg("Programming error, number of database fields/names/types mismatch " & UBound(g_strDBFields).ToString & "/" & UBound(g_strDBNames) & "/" & UBound(g_strDBTypes))
                Exit Sub
            End If
            ImportData()
        End If

    End Sub

    ''' <summary>
    ''' Inserts every data row of the file after a confirmation, then reports the counts and offers
    ''' to save rejected rows. The form closes after the report whichever answer is given; answering
    ''' No to the confirmation leaves the form open.
    ''' </summary>
    Private Sub ImportData()

        Dim fields() As String = Nothing
        Dim csvFile As String = ImportFilename
        Dim strDelim As String
        strDelim = ","

        ' One progress step per data row; UpdateDB advances it only on successful inserts.
        ssProgressBar.Maximum = g_iImportedDataRecords
        ' Reset before the confirmation, so once this method has run the property reads 0 or more
        ' even when the import is aborted.
        UpdatedDataRecords = 0

        If MessageBox.Show("Are you sure you want to import " & g_iImportedDataRecords.ToString & " records?", "Confirm Data Import", MessageBoxButtons.YesNo) = DialogResult.No Then
            ssStatus.Text = "Import aborted"
            Exit Sub
        End If

        ' The connection is opened once and held open for the whole loop over rows.
        cmd1.Connection = cnn1
        cnn1.Open()

        ssProgressBar.Value = 0
        ssStatus.Text = "Importing data"
        Me.Cursor = Cursors.WaitCursor
        ' The rejection and blank counts are cleared here, so they describe only this run.
        g_errorBlankRecs = 0
        g_errorRecs.Clear()

        Dim lineCount As Integer = 0 'Decide if header line
        Try
            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(csvFile)
                MyReader.SetDelimiters(New String() {strDelim})

                Do While Not MyReader.EndOfData
                    fields = MyReader.ReadFields()
                    lineCount += 1
                    ' The first row read is the header and is never inserted, matching the one
                    ' taken off the count in the Shown handler.
                    If lineCount = 1 Then
                        'Do not load header line
                    Else
                        UpdateDB(fields)
                    End If
                Loop
            End Using
        Finally
            ' Closed even when a row fails, so that the next Open finds it closed.
            cnn1.Close()
        End Try

        ssProgressBar.Value = ssProgressBar.Maximum
        Me.Cursor = Cursors.Default
        ssStatus.Text = "Import Successful"


        ' With no rejections a single OK dialog reports the counts, such as "7 of 8 data records
        ' imported successfully with 1 blank records"; with rejections the user is asked whether
        ' to save them, and Yes opens the save dialog before the form closes.
        If g_errorRecs.Count = 0 Then
            If MessageBox.Show(UpdatedDataRecords.ToString & " of " & g_iImportedDataRecords.ToString & " data records imported successfully with " & g_errorBlankRecs.ToString & " blank records", "Import Successful - No rejected records", MessageBoxButtons.OK, MessageBoxIcon.Information) = DialogResult.Yes Then
            End If
        ElseIf MessageBox.Show(UpdatedDataRecords.ToString & " of " & g_iImportedDataRecords.ToString & " data records imported successfully with " & g_errorBlankRecs.ToString & " blank records. However " & g_errorRecs.Count & " record(s) was rejected." & ControlChars.CrLf & ControlChars.CrLf & "Would you like to save the rejected records?", "Import Successful - With " & g_errorRecs.Count & " Rejections", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = DialogResult.No Then
        Else
            'Save error records
            SaveAndDisplayErrorRecords()
            Close()
            Exit Sub
        End If
        Close()

    End Sub

  
    ''' <summary>
    ''' Writes the headings and each rejected row to a CSV file the user picks, then opens it with
    ''' the program associated with its type. Cancelling the dialog leaves the rejections unsaved.
    ''' </summary>
    Private Sub SaveAndDisplayErrorRecords()

        Dim sfd As SaveFileDialog = New SaveFileDialog
        sfd.AddExtension = True
        sfd.Filter = "TEAMcontacts Rejected Import Records CSV |*.csv"
        sfd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        sfd.OverwritePrompt = True
        sfd.ValidateNames = True
        sfd.Title = "Export rejected import records to csv file"
        sfd.CheckPathExists = True

        If sfd.ShowDialog = DialogResult.Cancel Then
            ssStatus.Text = "TEAMcontacts rejected records have not been saved"
            Exit Sub
        End If

        Dim csvFilename As String = sfd.FileName
        Dim ImportSS As String
        ImportSS = ""

        ' Deleting first means a file held open elsewhere is reported here with a message, instead
        ' of failing when the stream is created.
        If System.IO.File.Exists(csvFilename) Then
            Try
                System.IO.File.Delete(csvFilename)
            Catch ex As Exception
                MessageBox.Show("Rejected imports file is already open. Please close the file or save to a different name", "File open error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                ssStatus.Text = "Saving rejection records cancelled"
                Exit Sub
            End Try
        End If
      
        ' The header line is built from the g_iImportFieldCnt headings, unquoted and comma
        ' separated.
        Dim FS As System.IO.FileStream = New System.IO.FileStream(csvFilename, IO.FileMode.Create)
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(FS)
        For i As Integer = 0 To g_iImportFieldCnt - 1
            ImportSS += g_strImportFields(i) + ","
        Next
        ' The last comma is dropped, as in the rejected rows.
        sw.Write(ImportSS.Substring(0, ImportSS.Length - 1) + ControlChars.CrLf)

        Try
            ImportSS = ""
            ' Each rejected row is already a complete quoted CSV line, so only the line break is
            ' added.
            For Each errRec As String In g_errorRecs
                ImportSS = errRec & ControlChars.CrLf
                sw.Write(ImportSS)
            Next

        Catch ex As Exception
            g_Error.ErrorMsg("Failure to write import rejections report")
        Finally
            ' The writer is closed before the file stream it wraps, so its buffered text is
            ' flushed first.
            sw.Close()
            FS.Close()
        End Try

        'Display saved to user
        Try

            ' Opens the saved file through the shell; a failure to open it is ignored because the
            ' file has already been written.
            System.Diagnostics.Process.Start(csvFilename)
        Catch ex As Exception
        End Try
        ssStatus.Text = "Rejected imported records have been exported to " & sfd.FileName

    End Sub

    ''' <summary>
    ''' Splits each contact's first business address line into up to three lines, in two passes.
    ''' First every contact is read and the new lines kept in parallel lists beside its CID; then
    ''' the connection is reopened and one UPDATE is run per kept contact. A failure while reading
    ''' reports the error and returns before any update.
    ''' </summary>
    Private Sub UpdateBusinessAddressLines()

        'Load all business address lines
        Dim arCID As ArrayList = New ArrayList
        Dim arAddr1 As ArrayList = New ArrayList
        Dim arAddr2 As ArrayList = New ArrayList
        Dim arAddr3 As ArrayList = New ArrayList

        ssStatus.Text = "Checking address lines"
        Me.Refresh()

        'Get DB records for master contacts
        Dim sqlTemp As String = ""
        Dim Command As OleDb.OleDbCommand
        Dim dr As OleDb.OleDbDataReader

        sqlTemp = "" & "SELECT * FROM Contacts"
        Command = New OleDb.OleDbCommand(sqlTemp, cnn1)
        cnn1.Open()

        Dim addr1Str, addr2Str, addr3Str As String
        Dim newAddr1Str, newAddr2Str, newAddr3Str As String
        Dim addrNoCommas As String
        Dim arAddrParts() As String
        Try
            dr = Command.ExecuteReader()
            While dr.Read()
                Dim CID As String = dr(dr.GetOrdinal("CID"))

                addr1Str = dr(dr.GetOrdinal("CBusinessAddress1")).ToString
                addr2Str = dr(dr.GetOrdinal("CBusinessAddress2")).ToString
                addr3Str = dr(dr.GetOrdinal("CBusinessAddress3")).ToString
                ' Contacts whose second and third lines both hold text are left alone, as are
                ' those whose first line has at most one character.
                If Trim(addr2Str) <> "" And Trim(addr3Str) <> "" Then
                    'Ignore multiline records
                    Continue While
                End If

                If addr1Str.Length <= 1 Then
                    Continue While
                End If


                'Remove line feed and trailing commas at end of line
                addrNoCommas = addr1Str
                ' Trailing line breaks are stripped when the line contains one, otherwise trailing
                ' commas, trimming spaces each time; "1 High St, ," becomes "1 High St".
                If addrNoCommas.Contains(vbCrLf) Then
                    'Remove carriage return/linefeed
                    While addrNoCommas.EndsWith(vbCrLf)
                        addrNoCommas = addrNoCommas.Substring(0, addrNoCommas.Length - 2)
                        addrNoCommas = Trim(addrNoCommas)
                    End While
                Else
                    While addrNoCommas.EndsWith(",")
                        addrNoCommas = addrNoCommas.Substring(0, addrNoCommas.Length - 1)
                        addrNoCommas = Trim(addrNoCommas)
                    End While
                End If

                newAddr1Str = ""
                newAddr2Str = ""
                newAddr3Str = ""

                If addrNoCommas.Contains(vbCrLf) = True Then
                    arAddrParts = addrNoCommas.Split(vbCrLf)
                Else
                    arAddrParts = addrNoCommas.Split(",")
                End If
                ' Up to three parts fill the three lines; "1 High St, Flat 2, Block B, Leeds"
                ' gives four parts, the first three are kept and the fourth is dropped. A part
                ' keeps its leading space here, and Trim removes it when the UPDATE is built.
                If UBound(arAddrParts) = 0 Then
                    newAddr1Str = arAddrParts(0)
                End If
                If UBound(arAddrParts) = 1 Then
                    newAddr1Str = arAddrParts(0)
                    newAddr2Str = arAddrParts(1)
                End If
                If UBound(arAddrParts) > 1 Then
                    newAddr1Str = arAddrParts(0)
                    newAddr2Str = arAddrParts(1)
                    newAddr3Str = arAddrParts(2)
                End If

                ' The four lists grow together, so one index picks a contact and its three new
                ' lines.
                arCID.Add(CID)
                arAddr1.Add(newAddr1Str)
                arAddr2.Add(newAddr2Str)
                arAddr3.Add(newAddr3Str)
            End While

            dr.Close()
        Catch ex As Exception
            g_Error.DBErrorMsg("Failure to load contact address lines", Command.CommandText, ex)
            Exit Sub
        Finally
            cnn1.Close()
        End Try

        ssStatus.Text = "Updating address lines containing commas and new line characters"
        ssProgressBar.Value = 0
        ' One progress step per contact kept from the first pass.
        ssProgressBar.Maximum = arCID.Count

        Try
            cnn1.Open()
            For i = 0 To arCID.Count - 1
                Dim addrB1 As String = arAddr1(i)
                Dim addrB2 As String = arAddr2(i)
                Dim addrB3 As String = arAddr3(i)
                Dim CIDtemp As String = arCID(i)

                ' The reader's command object is reused, with its text replaced for each contact.
                Command.CommandText = "UPDATE Companies SET "
                Command.CommandText &= "CBusinessAddress1 = '" & Trim(DBValueCheck(addrB1)) & "',"
                Command.CommandText &= "CBusinessAddress2 = '" & Trim(DBValueCheck(addrB2)) & "',"
                Command.CommandText &= "CBusinessAddress3 = '" & Trim(DBValueCheck(addrB3)) & "',"
                'Remove trailing comma
                Command.CommandText = Command.CommandText.Substring(0, Command.CommandText.Length - 1)

                Command.CommandText &= " WHERE CID = " & CIDtemp
                Command.ExecuteNonQuery()
                ssProgressBar.Value = i

            Next
        Catch ex As Exception
            g_Error.DBErrorMsg("Failure to update contact address lines", Command.CommandText, ex)
        Finally
            cnn1.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Inserts one data row into Contacts. Combos are walked in heading order: idx counts every
    ''' combo, that is the source column, while dbid counts only mapped ones, so arIndex(dbid) gives
    ''' the pfields column feeding the dbid-th value. Values go in as positional ? parameters, which
    ''' OleDb binds in the order they are added, so parameters must be added in the same order as
    ''' the markers. A row with no content is only counted as blank, and a failed insert is stored
    ''' as CSV text.
    ''' </summary>
    Private Sub UpdateDB(ByVal pfields() As String)

        'Limitation - only allowed to map one Team contacts field to one spreadsheet field
        Dim dbtxt As String
        Dim dbid As Integer
        Dim ss As String

        Dim arIndex() As Integer
        Dim arDbtypes() As String
        Dim idx As Integer
        Dim iCompanyFieldIdX As Integer
        Dim iFirstNameIndex As Integer
        Dim iLastNameIndex As Integer
        Dim bNonblank As Boolean = True

        Dim companyname As String
        Dim firstname As String
        Dim surname As String

        ' bNonblank starts True and is cleared by the first field with text, so True after the
        ' loop means every field was empty or spaces.
        For i As Integer = 0 To UBound(pfields, 1)
            If Trim(pfields(i)) <> "" Then
                bNonblank = False 'Points to content in the field
                Exit For
            End If
        Next

        If bNonblank = False Then

            ' The column list is built first; the VALUES part is appended after it in the same
            ' mapped order.
            cmd1.CommandText = "INSERT INTO Contacts ("
            cmd1.Parameters.Clear()

            ' One slot for each heading's combo, which a short row may have fewer fields than.
            ReDim arIndex(g_iImportFieldCnt)
            ReDim arDbtypes(g_iImportFieldCnt)
            idx = 0
            dbid = 0 'Field index to DB to load for user field, not reported i.e. start at zero
            iCompanyFieldIdX = -1
            iFirstNameIndex = -1
            iLastNameIndex = -1
            'Load data fields

            For i = 0 To tlp.Controls.Count - 1

                If tlp.Controls(i).Name.StartsWith("cb") Then
                    Dim cbo As ComboBox = TryCast(tlp.Controls(i), ComboBox)
                    Dim sel As BSComboType = CType(cbo.SelectedItem, BSComboType)

                    ' Headings A, B, C with A on CFirstName, B blank and C on CCompany give the
                    ' columns "CFirstName,CCompany," with arIndex = {0, 2} and iCompanyFieldIdX =
                    ' 2.
                    If sel.value <> "" Then 'Update field
                        cmd1.CommandText += sel.value & ","
                        If sel.value = "CCompany" Then
                            iCompanyFieldIdX = idx
                        End If

                        If sel.value = "CFirstName" Then
                            iFirstNameIndex = idx
                        End If

                        If sel.value = "CLastName" Then
                            iLastNameIndex = idx
                        End If

                        arIndex(dbid) = idx
                        arDbtypes(dbid) = g_strDBTypes(Array.IndexOf(g_strDBFields, sel.value))
                        dbid += 1
                    End If

                    idx += 1
                End If
            Next

            ' The two creation columns always come last, matching the timestamp text and the @user
            ' parameter appended after the mapped values.
            cmd1.CommandText &= "CCreatedTime,CCreatedBy) VALUES ("

            companyname = ""
            firstname = ""
            surname = ""

            ' A short row may lack the mapped column, as in the values below.
            If iCompanyFieldIdX <> -1 And iCompanyFieldIdX <= UBound(pfields, 1) Then
                companyname = pfields(iCompanyFieldIdX)
            End If
            If iFirstNameIndex <> -1 And iFirstNameIndex <= UBound(pfields, 1) Then
                firstname = pfields(iFirstNameIndex)
            End If
            If iLastNameIndex <> -1 And iLastNameIndex <= UBound(pfields, 1) Then
                surname = pfields(iLastNameIndex)
            End If

            'Load database values
            For i = 0 To dbid - 1

                ' Each mapped value adds one entry to the VALUES list; continuing the example,
                ' both are TEXT and present, so the text grows to "VALUES (?,?," with two
                ' parameters added in column order.
                ss = ""
                dbtxt = arDbtypes(i)
                If dbtxt = "DATE" Then

                    If arIndex(i) <= UBound(pfields, 1) Then
                        If IsDate(pfields(arIndex(i))) Then
                            ss = "'" & CDate(pfields(arIndex(i))) & "'"
                        Else
                            ss = "NULL"
                        End If
                    Else
                        ss = "NULL"
                    End If
                ElseIf dbtxt = "TEXT" Then
                    If arIndex(i) <= UBound(pfields, 1) Then
                        ss = "?"
                        cmd1.Parameters.AddWithValue("@p" & i.ToString, pfields(arIndex(i)))
                    Else
                        ' No parameter is added here, so the later parameters still line up with
                        ' their ? markers.
                        ss = "''" 'Import file does not contain field so set to empty
                    End If
                ElseIf dbtxt = "NUMBER" Then
                    If arIndex(i) <= UBound(pfields, 1) Then
                        ss = "?"
                        cmd1.Parameters.AddWithValue("@p" & i.ToString, pfields(arIndex(i)))
                    Else
                        ss = ""
                    End If
                Else
                    ' An unknown type stops the row before anything is executed, so it is neither
                    ' inserted nor recorded as rejected.
                    g_Error.ErrorMsg("Invalid Database type passed for user field: " & arDbtypes(i))
                    Exit Sub
                End If
                cmd1.CommandText += ss & ","
            Next

            Try
                ' Completes the example as "VALUES (?,?,'<SQLNow text>',?)", with the user name
                ' bound as the third parameter to the last marker.
                cmd1.CommandText &= "'" & SQLNow() & "',?)"
                cmd1.Parameters.AddWithValue("@user", If(Username, ""))
                cmd1.ExecuteNonQuery()

                ' Progress and the success count move only when the insert succeeds.
                ssProgressBar.Value += 1
                UpdatedDataRecords += 1
                Me.Update()

            Catch ex As Exception
                ' Every field is quoted and inner quotes doubled, so a field ab"c becomes "ab""c"
                ' and the line reads back as CSV; the trailing comma is removed below.
                Dim ss1 As String = ""
                For i = 0 To UBound(pfields, 1)
                    ss1 &= Chr(34) & pfields(i).Replace(Chr(34), Chr(34) & Chr(34)) & Chr(34) & ","
                Next
                ss1 = ss1.Substring(0, (ss1.Length - 1))
                g_errorRecs.Add(ss1)
                ' Leaving here means no note is added for a row that was not inserted.
                Exit Sub
            End Try

            'Make a new entry in the notes db about this record being imported
            Dim RefID As String = DBGetLastInsertedRecordID("Contacts", "CCreatedBy", "CID")
            ' The ID returned by DBGetLastInsertedRecordID is passed to Contacts.AddNote with
            ' fixed text and normal priority.
            Contacts.AddNote(RefID, "Contact record imported", Contacts.enumNotePriority.Normal)
        Else
            ' Blank rows do not advance the progress bar; ImportData sets it to the maximum once
            ' the loop ends.
            Me.g_errorBlankRecs += 1
        End If

    End Sub
    ''' <summary>
    ''' Counts every row the parser returns, header included, by reading the whole file; the Shown
    ''' handler subtracts one for the header.
    ''' </summary>
    Private Function CountRecords(ByVal pfilename As String) As Integer

        Dim i As Integer = 0
        Dim fields() As String = Nothing
        Dim strDelim As String
        strDelim = ","

        Dim lineCount As Integer = 0 'Decide if header line
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(ImportFilename)

            MyReader.SetDelimiters(New String() {strDelim})

            Do While Not MyReader.EndOfData

                fields = MyReader.ReadFields()
                i += 1

            Loop

        End Using
        Return i

    End Function

    ''' <summary>
    ''' Shows data row g_iCurrentRecord in the value labels by rereading the file from the start.
    ''' Reading g_iCurrentRecord + 1 rows also passes the header, so record 2 reads the header, row
    ''' 1 and row 2 and keeps the last.
    ''' </summary>
    Private Sub LoadDataForDisplay()
        Dim i As Integer
        Dim fields() As String = Nothing
        Dim strDelim As String
        strDelim = ","

        Dim lineCount As Integer = 0
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(ImportFilename)
            MyReader.SetDelimiters(New String() {strDelim})

            'Skip header line
            While lineCount < g_iCurrentRecord + 1 And Not MyReader.EndOfData
                fields = MyReader.ReadFields()
                lineCount += 1
            End While

            'Display the values for the field
            tlp.SuspendLayout()
            i = 0
            'Load data fields
            For count As Integer = 0 To tlp.Controls.Count - 1

                ' Value labels are met in heading order because one was added per row, so the i-th
                ' lbvalue label gets field i; labels past the end of a short row are cleared.
                If tlp.Controls(count).Name.StartsWith("lbvalue") Then
                    Dim lbl As Label = TryCast(tlp.Controls(count), Label)
                    If i <= UBound(fields) Then
                        lbl.Text = fields(i)
                        i += 1
                    Else
                        lbl.Text = ""
                    End If
                End If
            Next
            tlp.ResumeLayout()
        End Using
    End Sub

    ''' <summary>
    ''' With 3 data rows, moving from 2 to 3 reaches the last row and disables Next; Previous is
    ''' usable after any forward move.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        g_iCurrentRecord += 1
        If g_iCurrentRecord = g_iImportedDataRecords Then
            btnNext.Enabled = False
        Else
            btnNext.Enabled = True
        End If
        btnPrevious.Enabled = True
        LoadDataForDisplay()

    End Sub

    ''' <summary>
    ''' Going back to row 1 disables Previous; Next is re-enabled because a later row exists.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        g_iCurrentRecord -= 1
        If g_iCurrentRecord = 1 Then
            btnPrevious.Enabled = False
        Else
            btnPrevious.Enabled = True
        End If
        btnNext.Enabled = True
        LoadDataForDisplay()
    End Sub

#End Region


End Class
