Imports System.Threading
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program's windows as a user would: starts the main window through the program's own
''' default instance, and answers the modal windows it opens (message boxes, dialogs) from a
''' script of answers, keeping the title of each one it saw.
''' </summary>
Public Class Ui
    Implements IDisposable

    Friend Shared ReadOnly Settings As Global.BraviVik.My.MySettings = Global.BraviVik.My.MySettings.Default
    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "bravivik-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly m_answers As New List(Of Reply)

    Private Class Reply
        Public Title As String
        Public Act As Action(Of Form)
        Public Ready As Func(Of Form, Boolean)
    End Class
    Private WithEvents m_timer As New System.Windows.Forms.Timer With {.Interval = 50}

    Public Sub New()
        Directory.CreateDirectory(Folder)
        Settings.Reset()
        ContactID = ""
        m_timer.Start()
    End Sub

    ''' <summary>The next modal window whose title holds this text gets this answer.</summary>
    Public Sub Answer(ByVal title As String, ByVal result As DialogResult)
        Answer(title, Sub(f) f.DialogResult = result)
    End Sub

    ''' <summary>The answer waits until the window is ready, e.g. has opened its own dialogs.</summary>
    Public Sub Answer(ByVal title As String, ByVal act As Action(Of Form), Optional ByVal ready As Func(Of Form, Boolean) = Nothing)
        m_answers.Add(New Reply With {.Title = title, .Act = act, .Ready = ready})
    End Sub

    ''' <summary>Answers a file dialog by typing the path and pressing its accept button.</summary>
    Public Sub AnswerFile(ByVal title As String, ByVal fileName As String)
        Answer(title, Sub(f)
                          Dim all As New List(Of Control)
                          Collect(f, all)
                          all.Find(Function(c) TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                          Dim accept() As String = {"Open", "Save", "OK"}
                          CType(all.Find(Function(c) TypeOf c Is Button AndAlso accept.Contains(c.Text.Replace("&", ""))), Button).PerformClick()
                      End Sub)
    End Sub

    Private Shared Sub Collect(ByVal parent As Control, ByVal all As List(Of Control))
        For Each c As Control In parent.Controls
            all.Add(c)
            Collect(c, all)
        Next
    End Sub

    Private Sub m_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        For Each f As Form In Application.OpenForms
            If Not f.Visible OrElse Not f.Modal OrElse ReferenceEquals(f.Tag, Me) Then Continue For
            Dim i As Integer = m_answers.FindIndex(Function(a) f.Text.Contains(a.Title))
            If i >= 0 AndAlso m_answers(i).Ready IsNot Nothing AndAlso Not m_answers(i).Ready(f) Then Continue For
            f.Tag = Me
            Seen.Add(f.Text)
            ' A message box keeps its message in a field of Mono's own.
            Dim message As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            If message IsNot Nothing Then Seen.Add(CStr(message.GetValue(f)))
            If i >= 0 Then
                Dim act As Action(Of Form) = m_answers(i).Act
                m_answers.RemoveAt(i)
                ' Run from the window's own loop, not inside the tick: the timer does not tick again
                ' while its handler runs, and the answer may open more windows to answer.
                f.BeginInvoke(New Action(Sub()
                                             Try
                                                 act(f)
                                             Catch ex As Exception
                                                 Seen.Add("answer failed: " & ex.ToString)
                                                 f.DialogResult = DialogResult.Cancel
                                             End Try
                                         End Sub))
            Else
                ' Unscripted: the registration notice and any other window are closed.
                f.DialogResult = DialogResult.Cancel
            End If
            Exit For
        Next
    End Sub

    ''' <summary>Lets the windows run for a while.</summary>
    Public Shared Sub Pump(Optional ByVal milliseconds As Integer = 300)
        Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Date.Now < until
    End Sub

    ''' <summary>An empty database made from the program's schema.</summary>
    Public Function NewDatabase(Optional ByVal name As String = "BraviVik.mdb") As String
        Dim file As String = Path.Combine(Folder, name)
        Using cn As New SqliteConnection("Data Source=" & file)
            cn.Open()
            Using cmd As New SqliteCommand(System.IO.File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BraviVik.sql")), cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Return file
    End Function

    Public Shared ReadOnly Property CfgFile As String
        Get
            Return Path.Combine(Program.Application.Info.DirectoryPath, "BraviVik.cfg")
        End Get
    End Property

    ''' <summary>Starts the main window on the given database, as the program does at start.</summary>
    Public Function Start(ByVal database As String) As Contacts
        System.IO.File.WriteAllText(CfgFile, database)
        Dim main As Contacts = Program.Forms.Contacts
        main.Show()
        Pump(1500)
        Return main
    End Function

    ''' <summary>Points the program's connection (the OleDb stand-in, by reflection: the test project sees two OleDb types) at a database.</summary>
    Public Shared Sub Connect(ByVal database As String)
        cnn1 = Activator.CreateInstance(GetType(Contacts).Assembly.GetType("System.Data.OleDb.OleDbConnection"), "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & database & ";User Id=;Password=;")
    End Sub

    ''' <summary>Raises a control's event as Windows Forms does, through its On... method.</summary>
    Public Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(target, New Object() {e})
        Pump()
    End Sub

    ''' <summary>A drag of one file: the paths in a FileDrop data object.</summary>
    Public Shared Function FileDrop(ByVal file As String) As DragEventArgs
        Return New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
    End Function

    ''' <summary>Selects the list item with this text, as a click on it does.</summary>
    Public Shared Sub ClickItem(ByVal list As ListView, ByVal text As String)
        list.SelectedItems.Clear()
        For Each item As ListViewItem In list.Items
            If item.Text = text Then item.Selected = True
        Next
        Raise(list, "OnClick", EventArgs.Empty)
    End Sub

    Public Shared Function Texts(ByVal list As ListView, Optional ByVal column As Integer = 0) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(column).Text).ToArray()
    End Function

    ''' <summary>Runs SQL on a database file and gives the first column of the first row.</summary>
    Public Shared Function Query(ByVal database As String, ByVal sql As String) As Object
        Using cn As New SqliteConnection("Data Source=" & database)
            cn.Open()
            Using cmd As New SqliteCommand(sql, cn)
                Return cmd.ExecuteScalar()
            End Using
        End Using
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Stop()
        For Each f As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            f.Dispose()
        Next
        If cnn1 IsNot Nothing Then cnn1.Close()
        If System.IO.File.Exists(CfgFile) Then System.IO.File.Delete(CfgFile)
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
