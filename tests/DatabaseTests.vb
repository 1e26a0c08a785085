Imports Mono.Data.Sqlite

''' <summary>
''' Connect, refresh, run SQL, transactions and disconnect, against SQLite files through the
''' OLE DB stand-in, as frmMain and frmSub join ClassDataBase.
''' </summary>
Public Class DatabaseTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so each test gets its own main
    ''' window; NewMain shows it without running the licence check.
    ''' </summary>
    Private ReadOnly main As frmMain = NewMain()
    ''' <summary>
    ''' GetTempFileName creates an empty file, and SQLite opens a zero-length file as an empty
    ''' database, so Connect succeeds on it even before any table exists.
    ''' </summary>
    Private ReadOnly dbFile As String = IO.Path.GetTempFileName()

    ''' <summary>
    ''' intMode and clsDB are module-level, so a connection left open here would carry into the next
    ''' test; it is ended before the file is deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If intMode <> DISCONNECTED Then clsDB.DB_Disconnect()
        main.Dispose()
        IO.File.Delete(dbFile)
    End Sub

    ''' <summary>
    ''' Writes to the file through a separate SQLite connection, outside the program, so a test can
    ''' add tables before connecting or behind the program's back.
    ''' </summary>
    Private Sub Execute(ByVal sql As String)
        Using con As New SqliteConnection("Data Source=" & dbFile)
            con.Open()
            Using cmd As New SqliteCommand(sql, con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' File > 接続 with path in the dialog; a dialog left open by a failed connect is cancelled.
    ''' </summary>
    Private Function Connect(ByVal path As String) As List(Of String)
        ' MenuItem2 opens the connect dialog, which the lambda fills in; a failed connect opens a
        ' message box from DB_Connect, and that box is answered Ok.
        Return Answering(Sub() main.MenuItem2.PerformClick(),
                         Sub(f)
                             Dim con As frmConnect = f
                             con.txtDataBase.Text = path
                             ' PerformClick runs synchronously, so any error box is shown and
                             ' answered before the next line runs.
                             con.cmdConnect.PerformClick()
                             ' A failed connect leaves DialogResult at None with the dialog open,
                             ' and ShowDialog would never return without this cancel.
                             If con.DialogResult = DialogResult.None Then con.cmdCancel.PerformClick()
                         End Sub, AddressOf Ok)
    End Function

    ''' <summary>
    ''' Runs sql in the active query window (ｺﾏﾝﾄﾞ > 実行) and returns it.
    ''' </summary>
    Private Function Run(ByVal sql As String) As frmSub
        Dim query As frmSub = main.ActiveMdiChild
        query.RichTextBox1.Text = sql
        ' Answering cancels any modal form it finds; Assert.Empty checks that none opened, because
        ' errors are expected in RichTextBox2 rather than in a box.
        Assert.Empty(Answering(Sub() query.MenuItem20.PerformClick()))
        Return query
    End Function

    ''' <summary>
    ''' Removing every CR and then turning each LF into CRLF makes "a" &amp; vbCrLf and "a" &amp;
    ''' vbLf both come out as "a" &amp; vbCrLf, so the text can be compared with vbCrLf strings
    ''' however the box stores line breaks.
    ''' </summary>
    Private Function Messages(ByVal query As frmSub) As String
        Return query.RichTextBox2.Text.Replace(vbCr, "").Replace(vbLf, vbCrLf)
    End Function

    <Fact>
    Public Sub Connect_shows_the_database_and_opens_a_query_window()
        ' The table exists before connecting, so the tree built on connect must already show it.
        Execute("CREATE TABLE Orders(Id int, Name text)")
        Assert.Equal({"データベース接続"}, Connect(dbFile))

        Assert.Equal("AssistantDB-" & clsDB.DB_File, main.Text)
        Assert.Equal(dbFile, main.StatusBar1.Panels(0).Text)
        Dim root As TreeNode = main.TreeView1.Nodes(0)
        ' Tags mark the node kinds; the tree nests database, then table, then field.
        Assert.Equal({clsDB.DB_File, "DATABASE"}, {root.Text, root.Tag})
        Assert.Equal({"Orders", "TABLE"}, {root.Nodes(0).Text, root.Nodes(0).Tag})
        Assert.Equal({"Id", "Name"}, root.Nodes(0).Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text))
        Assert.Equal("FIELD", root.Nodes(0).Nodes(0).Tag)
        ' Connecting also opens one untitled query window, numbered from 1.
        Assert.Equal({"(無題)-1"}, main.MdiChildren.Select(Function(f) f.Text))
        Assert.Equal(CONNECTED_NONTRAN, intMode)
    End Sub

    <Fact>
    Public Sub Connect_to_a_file_that_is_not_a_database_shows_the_error()
        ' A file that is not empty but has no SQLite header makes the open fail, as a file that is
        ' not a database.
        IO.File.WriteAllText(dbFile, New String("x"c, 2048))
        Dim titles = Connect(dbFile)
        ' The first title is the connect dialog's and the second the error box's.
        Assert.Equal(2, titles.Count)
        Assert.StartsWith("DBｱｸｾｽｴﾗｰ", titles(1))
        ' After a failed connect, mode, title and windows all stay as they were.
        Assert.Equal(DISCONNECTED, intMode)
        Assert.Equal("AssistantDB", main.Text)
        Assert.Empty(main.MdiChildren)
    End Sub

    <Fact>
    Public Sub Refresh_shows_a_table_created_since()
        Connect(dbFile)
        Execute("CREATE TABLE Later(x int)")
        ' MenuItem8 rereads the schema, so the table created outside the program appears; it is
        ' the only table, hence node 0.
        main.MenuItem8.PerformClick()
        Assert.Equal("Later", main.TreeView1.Nodes(0).Nodes(0).Text)
    End Sub

    <Fact>
    Public Sub Run_SQL_gives_messages_and_the_grid()
        Connect(dbFile)
        ' Each statement separated by ';' gives one message followed by a blank line: CREATE
        ' changes no rows and gives the plain success text, each INSERT gives 1件, and the SELECT
        ' gives 2レコード.
        Dim query = Run("CREATE TABLE t(a int, b text);INSERT INTO t VALUES(1,'x');INSERT INTO t VALUES(2,'y');SELECT * FROM t")
        Assert.Equal("SQL文を正常に処理しました。" & vbCrLf & vbCrLf &
                     "1件を正常に処理しました。" & vbCrLf & vbCrLf &
                     "1件を正常に処理しました。" & vbCrLf & vbCrLf &
                     "2レコードを検索しました。" & vbCrLf & vbCrLf, Messages(query))
        ' The grid holds the last SELECT's result.
        Dim rows As DataTable = query.DataGrid1.DataSource
        Assert.Equal(2, rows.Rows.Count)
        Assert.True(query.DataGrid1.Visible)
        ' With a result to show, the query text box is set to 192 pixels high and the grid fills
        ' what is left below the splitter.
        Assert.Equal(192, query.RichTextBox1.Height)
        Assert.Equal(query.ClientSize.Height - 192 - query.Splitter1.Height, query.DataGrid1.Height)

        query.RichTextBox2.Clear()
        ' Statements may span LF-separated lines, and the empty text after the final ';' and
        ' newline gives no message: only two messages come back, and the SELECT sees 3 rows.
        Run("INSERT INTO t" & vbLf & "VALUES(3,'z');" & vbLf & "SELECT a" & vbLf & "FROM t;" & vbLf)
        Assert.Equal("1件を正常に処理しました。" & vbCrLf & vbCrLf & "3レコードを検索しました。" & vbCrLf & vbCrLf, Messages(query))
    End Sub

    <Fact>
    Public Sub Run_SQL_drops_comments_runs_a_script_file_and_reports_an_error()
        Dim script As String = IO.Path.GetTempFileName()
        ' The script is written in code page 932, so the text 日本 that comes back shows the program
        ' reads script files in that encoding.
        IO.File.WriteAllText(script, "INSERT INTO c VALUES('日本');CREATE TABLE d(x int);", Text.Encoding.GetEncoding(932))
        Connect(dbFile)
        Dim query = Run("-- a comment line" & vbLf & "CREATE TABLE c(a text);/* INSERT INTO c VALUES('x'); */" & vbLf & "@" & script)
        Assert.Equal("SQL文を正常に処理しました。" & vbCrLf & vbCrLf & "1件を正常に処理しました。" & vbCrLf & vbCrLf &
                     "SQL文を正常に処理しました。" & vbCrLf & vbCrLf, Messages(query))
        Run("SELECT * FROM c")
        ' One row only, so the INSERT inside the block comment never ran.
        Assert.Equal({"日本"}, CType(query.DataGrid1.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r(0)))

        query.RichTextBox2.Clear()
        Run("SELECT * FROM missing")
        ' The error text includes SQLite's message, which names the missing table.
        Assert.StartsWith("ﾃﾞｰﾀﾍﾞｰｽ処理中にｴﾗｰが発生しました。", Messages(query))
        Assert.Contains("missing", Messages(query))
        ' On an error the messages box is shown and the grid hidden.
        Assert.True(query.RichTextBox2.Visible)
        Assert.False(query.DataGrid1.Visible)

        ' Script files on their own lines run in turn, and an error in one stops those after it.
        Dim failing As String = IO.Path.GetTempFileName(), creating As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(failing, "SELECT * FROM missing;")
        IO.File.WriteAllText(creating, "CREATE TABLE e(x int);")
        query.RichTextBox2.Clear()
        Run("@" & creating & vbLf & "@" & failing & vbLf & "@" & creating)
        ' The first script succeeds, the second fails, and the run stops with 中止しました without
        ' running the third.
        Assert.StartsWith("SQL文を正常に処理しました。" & vbCrLf & vbCrLf & "ﾃﾞｰﾀﾍﾞｰｽ処理中にｴﾗｰが発生しました。", Messages(query))
        Assert.EndsWith(vbCrLf & "中止しました。" & vbCrLf, Messages(query))
    End Sub

    <Fact>
    Public Sub Stop_ends_the_run_before_the_next_statement()
        Execute("CREATE TABLE t(a int)")
        Connect(dbFile)
        Dim query As frmSub = main.ActiveMdiChild
        ' The posted click runs only once the message loop is pumped during the run; the expected
        ' output shows that happens after the first INSERT and before the second.
        query.BeginInvoke(New Action(AddressOf query.MenuItem21.PerformClick))
        Run("INSERT INTO t VALUES(1);INSERT INTO t VALUES(2)")
        Assert.Equal("1件を正常に処理しました。" & vbCrLf & vbCrLf & "中止しました。" & vbCrLf, Messages(query))
    End Sub

    ''' <summary>
    ''' The items of ｺﾏﾝﾄﾞ > ﾄﾗﾝｻﾞｸｼｮﾝ in the active query window's merged menu, the one the user sees.
    ''' </summary>
    Private Function Transaction() As MenuItem()
        ' The child's menu merges into the main window's, so the items are sought by their text in
        ' MergedMenu; the order is begin, commit, rollback.
        Dim command As MenuItem = main.ActiveMdiChild.MergedMenu.MenuItems.Cast(Of MenuItem)().First(Function(m) m.Text = "ｺﾏﾝﾄﾞ(&C)")
        Return command.MenuItems.Cast(Of MenuItem)().First(Function(m) m.Text = "ﾄﾗﾝｻﾞｸｼｮﾝ(&T)").MenuItems.Cast(Of MenuItem)().ToArray()
    End Function

    <Fact>
    Public Sub Rollback_undoes_and_commit_keeps_what_ran_in_the_transaction()
        Execute("CREATE TABLE t(a int)")
        Connect(dbFile)
        ' Rollback runs first, so t is still empty when the commit pass starts.
        For Each commit In {False, True}
            Transaction()(0).PerformClick()
            Assert.Equal(CONNECTED_TRAN, intMode)
            ' While a transaction is open, begin is disabled and commit and rollback are enabled.
            Assert.Equal({False, True, True}, Transaction().Select(Function(m) m.Enabled))
            ' A refresh during the transaction must leave it open.
            main.MenuItem8.PerformClick()
            Run("INSERT INTO t VALUES(1)")
            Transaction()(If(commit, 1, 2)).PerformClick()
            Assert.Equal(CONNECTED_NONTRAN, intMode)
            Assert.Equal({True, False, False}, Transaction().Select(Function(m) m.Enabled))
            Dim rows As DataTable = Run("SELECT * FROM t").DataGrid1.DataSource
            ' Rollback leaves 0 rows and commit leaves 1.
            Assert.Equal(If(commit, 1, 0), rows.Rows.Count)
        Next

        ' Closing every query window leaves the transaction open, to be ended from a new one.
        Transaction()(0).PerformClick()
        ' Whatever dialog the close opens is answered No.
        Answering(Sub() main.ActiveMdiChild.Close(), AddressOf No)
        ' Windows raises MdiChildActivate when the last child closes; Mono does not.
        GetType(Form).GetMethod("OnMdiChildActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(main, {EventArgs.Empty})
        ' With no query window open, the main window's own items still show the transaction as
        ' open.
        Assert.Equal({False, True, True}, {main.MenuItem31.Enabled, main.MenuItem32.Enabled, main.MenuItem33.Enabled})
        ' MenuItem5 opens a new query window, whose merged menu must show the same transaction
        ' state.
        main.MenuItem5.PerformClick()
        Assert.Equal({False, True, True}, Transaction().Select(Function(m) m.Enabled))
    End Sub

    <Fact>
    Public Sub Disconnect_closes_the_query_windows_and_clears_the_tree()
        Execute("CREATE TABLE t(a int)")
        Connect(dbFile)
        ' The first dialog, 切断確認, is answered Yes; a second, if one opens while query windows
        ' close, is answered No.
        Dim titles = Answering(Sub() main.MenuItem3.PerformClick(), AddressOf Yes, AddressOf No)
        Assert.Equal("切断確認", titles(0))
        Assert.Empty(main.MdiChildren)
        Assert.Empty(main.TreeView1.Nodes)
        ' Disconnecting clears the status text and restores the plain title and DISCONNECTED.
        Assert.Equal("", main.StatusBar1.Panels(0).Text)
        Assert.Equal("AssistantDB", main.Text)
        Assert.Equal(DISCONNECTED, intMode)
    End Sub

End Class
