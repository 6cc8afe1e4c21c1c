''' <summary>
''' The program's globals and database helpers. Each helper that finds cnn1 open leaves it open,
''' so that a caller may keep one connection open across many calls.
''' </summary>
Module RalroliaMod

    Public cnn1 As OleDb.OleDbConnection
    Public g_strDBLocation As String = ""
    Public DBName As String = ""
    Public DBFolder As String = ""
    ''' <summary>The contact on the form; "" for none or a new one.</summary>
    Public ContactID As String = ""
    ''' <summary>The login name, written to the created-by and updated-by columns.</summary>
    Public Username As String = Environment.UserName
    Public g_Error As New ErrorReport

    Public Class ErrorReport
        Public Sub DBErrorMsg(ByVal message As String, ByVal sql As String, ByVal ex As Exception)
            MessageBox.Show(message & vbNewLine & vbNewLine & "SQL: " & sql & vbNewLine & vbNewLine & ex.Message, "Database error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub

        Public Sub ErrorMsg(ByVal message As String)
            MessageBox.Show(message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Class

    ''' <summary>
    ''' The database that BraviVik.cfg beside the program names, also set as DBName and DBFolder;
    ''' "" when there is no cfg or its file is gone.
    ''' </summary>
    Public Function GetDBLocation() As String
        Dim cfg As String = My.Application.Info.DirectoryPath & "\BraviVik.cfg"
        If Not My.Computer.FileSystem.FileExists(cfg) Then Return ""
        Dim location As String = Trim(My.Computer.FileSystem.ReadAllText(cfg))
        If location = "" OrElse Not My.Computer.FileSystem.FileExists(location) Then Return ""
        DBName = location
        DBFolder = My.Computer.FileSystem.GetParentPath(location)
        Return location
    End Function

    Public Sub DBOpen(ByVal caller As String)
        Try
            If cnn1.State = ConnectionState.Closed Then cnn1.Open()
        Catch ex As Exception
            g_Error.ErrorMsg("Unable to open the database in " & caller & ": " & ex.Message)
        End Try
    End Sub

    Public Sub DBClose(ByVal caller As String)
        Try
            cnn1.Close()
        Catch ex As Exception
            g_Error.ErrorMsg("Unable to close the database in " & caller & ": " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs sql on cnn1, opening it only for the call if it was closed. A failure is reported with
    ''' the failure text, or silently when that is "", and gives Nothing.
    ''' </summary>
    Private Function DBRun(ByVal sql As String, ByVal scalar As Boolean, ByVal failure As String, ByVal ParamArray values() As Object) As Object
        Dim cnState As ConnectionState = cnn1.State
        Dim cmd As New OleDb.OleDbCommand(sql, cnn1)
        For Each value As Object In values
            cmd.Parameters.AddWithValue("?", value)
        Next
        Try
            If cnState = ConnectionState.Closed Then cnn1.Open()
            If scalar Then Return cmd.ExecuteScalar()
            Return cmd.ExecuteNonQuery()
        Catch ex As Exception
            If failure <> "" Then g_Error.DBErrorMsg(failure, sql, ex)
            Return Nothing
        Finally
            If cnState = ConnectionState.Closed Then cnn1.Close()
        End Try
    End Function

    Private Function WhereClause(ByVal where As String) As String
        Return If(Trim(where) = "", "", " WHERE " & where)
    End Function

    ''' <summary>The database's version number; "" where it can't be read.</summary>
    Public Function DBGetVersionNo() As String
        Return If(DBRun("SELECT VersionNo FROM DBVersion", True, ""), "").ToString
    End Function

    Public Function DBCountRecords(ByVal table As String, ByVal where As String) As Integer
        Return CInt(If(DBRun("SELECT COUNT(*) FROM " & table & WhereClause(where), True, "Failure to count " & table & " records"), 0))
    End Function

    Public Function DBRecordExists(ByVal table As String, ByVal where As String, ByVal caller As String) As Boolean
        Return DBCountRecords(table, where) > 0
    End Function

    Public Sub DBDeleteRecords(ByVal table As String, ByVal where As String)
        DBRun("DELETE FROM " & table & WhereClause(where), False, "Failure to delete " & table & " records")
    End Sub

    Public Sub DBUpdateRecords(ByVal table As String, ByVal setList As String, ByVal where As String)
        DBRun("UPDATE " & table & " SET " & setList & WhereClause(where), False, "Failure to update " & table & " records")
    End Sub

    ''' <summary>The highest id among the records that Username created.</summary>
    Public Function DBGetLastInsertedRecordID(ByVal table As String, ByVal createdByField As String, ByVal idField As String) As String
        Return If(DBRun("SELECT MAX(" & idField & ") FROM " & table & " WHERE " & createdByField & " = ?", True, "Failure to read the new record's id", If(Username, "")), "").ToString
    End Function

    ''' <summary>Doubles single quotes, for a value put between quotes in SQL text.</summary>
    Public Function DBValueCheck(ByVal text As String) As String
        Return text.Replace("'", "''")
    End Function

    Public Function SQLNow() As String
        Return Date.Now.ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    ''' <summary>Widens the given column (the last for -1) to fill what the others leave of the list's width.</summary>
    Public Sub ListViewResize(ByVal lv As ListView, ByVal column As Integer)
        If lv.Columns.Count = 0 Then Exit Sub
        If column < 0 Or column >= lv.Columns.Count Then column = lv.Columns.Count - 1
        Dim others As Integer = 0
        For Each header As ColumnHeader In lv.Columns
            If header.Index <> column Then others += header.Width
        Next
        lv.Columns(column).Width = Math.Max(lv.ClientSize.Width - others - 4, 50)
    End Sub

End Module
